' Holds one report design row in memory. Each private field backs an overridable property, and
' each property carries an AdDbColumnInfoAttribute that describes its column: name, database type,
' size, nullability, and key, identity and default flags. The parameterless constructor leaves
' every field Nothing so callers can fill values one property at a time. The nineteen-argument
' constructor copies each argument straight into its field. Getters and setters only move values
' in and out of fields, so nothing in this class validates, converts or defaults a value. The
' attribute metadata is there only for code that reads it.
Imports AdDataAccessComponent
Imports System.Data.SqlTypes
Imports System.Data.SqlDbType

Namespace Model
''' <summary>
''' Nothing in this class saves, loads or tracks changes. It only stores values alongside the column
''' descriptions attached to its properties.
''' </summary>
Public Class rp_ReportDesign
   Inherits AdEntity

    ''' <summary>
    ''' The base constructor is still called implicitly. All nineteen fields stay Nothing, including
    ''' ReportId even though its column is described as AllowDbNull False. IsDisclosure and
    ''' FormulaEvalSeq also stay Nothing rather than taking the DefaultValue of 0 that their
    ''' attributes list.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional and many share a type, so their order must match exactly. For
    ''' example, createdby and lastmodifiedby are both Nullable(Of Int32), and param1, param2 and
    ''' param3 are all String. Swapping two of them still compiles and silently stores the values
    ''' under the wrong columns. Nothing is accepted for every argument.
    ''' </summary>
    Public Sub New(ByVal reportid As System.Nullable(Of Int32), ByVal parentreportid As System.Nullable(Of Int32), ByVal reportitemcode As String, ByVal reportitemname As String, ByVal sequenceno As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal excelfilepath As String, ByVal isdisclosure As System.Nullable(Of Boolean), ByVal spname As String, ByVal outputparamname As String, ByVal param1 As String, ByVal param2 As String, ByVal param3 As String, ByVal formula As String, ByVal formulaevalseq As System.Nullable(Of Int32), ByVal divfactor As System.Nullable(Of Int32))
		' This call is explicit here but would run implicitly anyway, so base initialisation
		' always happens before any field is set.
		MyBase.New()
		' Fields are written directly, not through the properties. A subclass that overrides a
		' setter therefore never sees these initial values pass through its override.
		Me._ReportId = reportid
		Me._ParentReportId = parentreportid
		Me._ReportItemCode = reportitemcode
		Me._ReportItemName = reportitemname
		Me._SequenceNo = sequenceno
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._ExcelFilePath = excelfilepath
		Me._IsDisclosure = isdisclosure
		Me._SpName = spname
		Me._OutputParamName = outputparamname
		Me._Param1 = param1
		Me._Param2 = param2
		Me._Param3 = param3
		Me._Formula = formula
		Me._FormulaEvalSeq = formulaevalseq
		Me._DivFactor = divfactor
	End Sub


    ''' <summary>
    ''' Backing field for ReportId. It is Nothing until assigned, by the full constructor or the
    ''' setter.
    ''' </summary>
    Private _ReportId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The attribute describes ReportId as primary key, identity, auto-increment and read-only,
    ''' with AllowDbNull False. The property is still Nullable, so an entity not yet stored can hold
    ''' Nothing here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
                                              IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property ReportId() As System.Nullable(Of Int32)
        Get
            ' Nullable(Of Int32) is a structure, so the caller gets a copy. Changing the returned
            ' value never alters the field. The same holds for every Nullable getter below.
            Dim res As System.Nullable(Of Int32)
            res = Me._ReportId
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' No guard enforces the IsReadOnly or IsIdentity flags from the attribute. Any
            ' assignment, including Nothing or a value already used by another row, replaces the
            ' field.
            Me._ReportId = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for ParentReportId. Nothing is a normal value here, since the column allows
    ''' nulls.
    ''' </summary>
    Private _ParentReportId As System.Nullable(Of Int32)
    ''' <summary>
    ''' IsForeignKey is False and FkTableName is Nothing, so this metadata ties the column to no
    ''' table, not even to ReportId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="ParentReportId", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property ParentReportId() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._ParentReportId
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' No check rejects a value equal to this row's own ReportId, or a value matching no
            ' row at all. Such values are stored as given.
            Me._ParentReportId = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for ReportItemCode. It starts as Nothing even though the column is described
    ''' as non-null.
    ''' </summary>
    Private _ReportItemCode As String
    ''' <summary>
    ''' The column is described as a non-null char of size 50. In SQL Server char is fixed-length,
    ''' so a shorter code such as "A1" is padded with trailing spaces when stored. A value read back
    ''' may therefore differ from the one set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="ReportItemCode", ColumnOrdinal:=0, ColumnSize:=50, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="char")> _
    Public Overridable Property ReportItemCode() As String
        Get
            ' Strings are immutable, so returning the field reference lets the caller read the
            ' value but never change the stored text.
            Dim res As String
            res = Me._ReportItemCode
            Return res
        End Get
        Set(ByVal Value As String)

            ' Neither the 50-character size nor AllowDbNull False is enforced here. A 60-character
            ' string or Nothing is kept exactly as given.
            Me._ReportItemCode = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for ReportItemName. Like ReportItemCode it starts as Nothing.
    ''' </summary>
    Private _ReportItemName As String
    ''' <summary>
    ''' The column is described as a non-null char of size 500, so the same fixed-length padding
    ''' applies as for ReportItemCode.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="ReportItemName", ColumnOrdinal:=0, ColumnSize:=500, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="char")> _
    Public Overridable Property ReportItemName() As String
        Get
            Dim res As String
            res = Me._ReportItemName
            Return res
        End Get
        Set(ByVal Value As String)

            ' No length or null check is made. The string is stored verbatim.
            Me._ReportItemName = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for SequenceNo. The column allows nulls and lists no default.
    ''' </summary>
    Private _SequenceNo As System.Nullable(Of Int32)
    ''' <summary>
    ''' The metadata marks SequenceNo as neither unique nor key. Several rows may share the same
    ''' number as far as this description goes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="SequenceNo", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property SequenceNo() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._SequenceNo
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' Negative, zero, duplicate and Nothing values are all accepted. Nothing here orders
            ' or renumbers rows when this changes.
            Me._SequenceNo = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for CreatedBy. Nothing in this class fills it automatically; the caller or the
    ''' full constructor must supply it.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' The column is described as a nullable int, so a row with no recorded creator is valid under
    ''' this metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._CreatedBy
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' Any Int32, including zero or a negative number, is stored unchecked.
            Me._CreatedBy = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for CreatedOn. It is not set to the current time anywhere in this class.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The .NET type is DateTime, but the provider type is SqlDateTime with precision 23 and scale
    ''' 3. SqlDateTime covers a narrower range than DateTime and stores time in steps of roughly
    ''' 3.33 ms. A value such as DateTime.MinValue fits this property but not the described column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                                         ColumnDescription:= _
                                             "", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), _
                      CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Dim res As System.Nullable(Of DateTime)
            res = Me._CreatedOn
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))

            ' CreatedOn is never compared with LastModifiedOn here. A modification time earlier
            ' than the creation time is stored unchanged.
            Me._CreatedOn = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for LastModifiedBy. Like CreatedBy, it is only ever set by the caller.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' The column is described as a nullable int, identical in shape to CreatedBy. That is why the
    ''' two are easy to swap in the full constructor.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._LastModifiedBy
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' No link to CreatedBy is kept. Changing one leaves the other as it was.
            Me._LastModifiedBy = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for LastModifiedOn. Assigning other properties does not update it.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The column uses the same SqlDateTime description as CreatedOn, so the same range and
    ''' rounding limits apply.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                                         ColumnDescription:= _
                                             "", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), _
                      CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Dim res As System.Nullable(Of DateTime)
            res = Me._LastModifiedOn
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))

            ' The value is stored as given, with no rounding to the column's precision and no
            ' range check.
            Me._LastModifiedOn = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for ExcelFilePath. It holds text only, and nothing here opens or checks the
    ''' path.
    ''' </summary>
    Private _ExcelFilePath As String
    ''' <summary>
    ''' The column is described as a nullable varchar of size 500. varchar is non-Unicode, so
    ''' characters outside the column's code page may not survive storage, even though the String
    ''' field keeps them in memory.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="ExcelFilePath", ColumnOrdinal:=0, ColumnSize:=500, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="varchar")> _
    Public Overridable Property ExcelFilePath() As String
        Get
            Dim res As String
            res = Me._ExcelFilePath
            Return res
        End Get
        Set(ByVal Value As String)

            ' Relative paths, empty strings and Nothing are all accepted.
            Me._ExcelFilePath = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for IsDisclosure. In memory it has three states: True, False and Nothing.
    ''' </summary>
    Private _IsDisclosure As System.Nullable(Of Boolean)
    ''' <summary>
    ''' HasDefaultValue True with DefaultValue 0 describes a bit column defaulting to false. The
    ''' field itself still starts as Nothing, so IsDisclosure.GetValueOrDefault() is needed to read
    ''' False for an unset value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, _
                                         ColumnDescription:= _
                                             "", ColumnName:="IsDisclosure", ColumnOrdinal:=0, ColumnSize:=1, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, _
                                              HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlBoolean), _
                      CoreDbType:="bit")> _
    Public Overridable Property IsDisclosure() As System.Nullable(Of Boolean)
        Get
            Dim res As System.Nullable(Of Boolean)
            res = Me._IsDisclosure
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))

            ' Assigning Nothing is accepted and is kept distinct from False.
            Me._IsDisclosure = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for SpName. The column allows nulls.
    ''' </summary>
    Private _SpName As String
    ''' <summary>
    ''' SpName, OutputParamName and Param1 to Param3 share the same description: a nullable nvarchar
    ''' of size 128. Each string is stored verbatim, with no trimming, quoting, or check that it
    ''' names anything.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="SpName", ColumnOrdinal:=0, ColumnSize:=128, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="nvarchar")> _
    Public Overridable Property SpName() As String
        Get
            Dim res As String
            res = Me._SpName
            Return res
        End Get
        Set(ByVal Value As String)

            ' A value longer than the described size of 128 is still stored here unchanged.
            Me._SpName = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for OutputParamName. It is independent of SpName; setting one does not require
    ''' or clear the other.
    ''' </summary>
    Private _OutputParamName As String
    ''' <summary>
    ''' Same nullable nvarchar of size 128 description as SpName.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="OutputParamName", ColumnOrdinal:=0, ColumnSize:=128, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="nvarchar")> _
    Public Overridable Property OutputParamName() As String
        Get
            Dim res As String
            res = Me._OutputParamName
            Return res
        End Get
        Set(ByVal Value As String)

            ' The value is stored as given; nothing checks it against SpName.
            Me._OutputParamName = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for Param1. The three Param fields are separate strings with identical column
    ''' descriptions.
    ''' </summary>
    Private _Param1 As String
    ''' <summary>
    ''' Nullable nvarchar of size 128. The column name differs from Param2 and Param3 only by its
    ''' digit.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=128, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="nvarchar")> _
    Public Overridable Property Param1() As String
        Get
            Dim res As String
            res = Me._Param1
            Return res
        End Get
        Set(ByVal Value As String)

            ' Empty strings and Nothing are both accepted and kept distinct.
            Me._Param1 = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for Param2. It does not depend on Param1 being set.
    ''' </summary>
    Private _Param2 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="Param2", ColumnOrdinal:=0, ColumnSize:=128, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="nvarchar")> _
    Public Overridable Property Param2() As String
        Get
            Dim res As String
            res = Me._Param2
            Return res
        End Get
        Set(ByVal Value As String)

            ' The value is stored without checks.
            Me._Param2 = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for Param3.
    ''' </summary>
    Private _Param3 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="Param3", ColumnOrdinal:=0, ColumnSize:=128, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="nvarchar")> _
    Public Overridable Property Param3() As String
        Get
            Dim res As String
            res = Me._Param3
            Return res
        End Get
        Set(ByVal Value As String)

            ' The value is stored without checks.
            Me._Param3 = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for Formula. It holds only the text; nothing in this class parses or evaluates
    ''' it.
    ''' </summary>
    Private _Formula As String
    ''' <summary>
    ''' This is the largest column described in the class: a nullable varchar of size 8000. The same
    ''' non-Unicode limit noted for ExcelFilePath applies.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                                         ColumnDescription:= _
                                             "", ColumnName:="Formula", ColumnOrdinal:=0, ColumnSize:=8000, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                      CoreDbType:="varchar")> _
    Public Overridable Property Formula() As String
        Get
            Dim res As String
            res = Me._Formula
            Return res
        End Get
        Set(ByVal Value As String)

            ' The text is stored as given, with no syntax or length check.
            Me._Formula = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for FormulaEvalSeq. It starts as Nothing, although the attribute lists a
    ''' default of 0.
    ''' </summary>
    Private _FormulaEvalSeq As System.Nullable(Of Int32)
    ''' <summary>
    ''' Because Nothing and 0 are distinct in memory, ordering by this property needs care. In VB,
    ''' a.FormulaEvalSeq &lt; b.FormulaEvalSeq yields Nothing when either side is Nothing, and an If
    ''' statement treats that as False. Two such rows then compare as neither before nor after each
    ''' other.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="FormulaEvalSeq", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property FormulaEvalSeq() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._FormulaEvalSeq
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' Duplicate, negative and Nothing values are all accepted.
            Me._FormulaEvalSeq = Value
        End Set

    End Property

    ''' <summary>
    ''' Backing field for DivFactor. The column allows nulls and lists no default.
    ''' </summary>
    Private _DivFactor As System.Nullable(Of Int32)
    ''' <summary>
    ''' Calling DivFactor.GetValueOrDefault() returns 0 for Nothing. Reading it that way makes an
    ''' unset value and a stored 0 look the same.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                                         ColumnDescription:= _
                                             "", ColumnName:="DivFactor", ColumnOrdinal:=0, ColumnSize:=4, _
                                              IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
                                              IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
                                              HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
                                              IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
                                              NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                      CoreDbType:="int")> _
    Public Overridable Property DivFactor() As System.Nullable(Of Int32)
        Get
            Dim res As System.Nullable(Of Int32)
            res = Me._DivFactor
            Return res
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))

            ' Zero, negative and Nothing values are all accepted with no check.
            Me._DivFactor = Value
        End Set

    End Property

End Class
End Namespace
