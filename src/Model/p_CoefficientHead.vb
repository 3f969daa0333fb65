' Holds the column values of one row, with each property carrying an AdDbColumnInfoAttribute that
' records the column's name, database type, size, nullability, key and foreign-key links. Values
' get in through the full constructor, which writes the private backing fields directly, or
' through the property setters, and are read back through the getters. No member checks a value
' against its attribute, so a column marked non-null or size-limited still accepts Nothing or any
' length. The class keeps no shared or static state, and its members need no particular order of
' calls.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports Pelravia.Practices

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can step in on individual columns, but the
    ''' full constructor bypasses those overrides because it assigns the backing fields rather than
    ''' the properties.
    ''' </summary>
    Public Class p_CoefficientHead

        ''' <summary>
        ''' Leaves every field Nothing. Callers that build the object and then fill it through
        ''' setters start here.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Parameters come in the same order as the properties below and are stored unchanged.
        ''' Passing Nothing for any argument, including those whose attributes say AllowDbNull
        ''' False, simply leaves that field Nothing.
        ''' </summary>
        Public Sub New(ByVal coefficientheadid As System.Nullable(Of Int32), ByVal annexid As System.Nullable(Of Int32), ByVal name As System.String, ByVal seqno As System.Nullable(Of Int32), ByVal remarks As System.String, ByVal constantid As System.Nullable(Of Int32), ByVal status As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Chains to the parameterless constructor so that any setup added there also runs
            ' before the fields are assigned.
            Me.New()
            Me._CoefficientHeadId = coefficientheadid
            Me._AnnexId = annexid
            Me._Name = name
            Me._SeqNo = seqno
            Me._Remarks = remarks
            Me._ConstantId = constantid
            Me._Status = status
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Marked as the primary key, identity, auto-increment and read-only, yet the property
        ''' still has a public setter. Nothing here stops a caller from assigning a key value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CoefficientHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CoefficientHeadId() As System.Nullable(Of Int32)
            Get
                Return Me._CoefficientHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._CoefficientHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a non-null foreign key to AnnexId in p_Annex. The Nullable type still lets
        ''' the object hold Nothing until it is set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="AnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AnnexId", FkTableName:="p_Annex", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AnnexId() As System.Nullable(Of Int32)
            Get
                Return Me._AnnexId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._AnnexId = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute gives varchar with size 100, but the setter neither trims nor checks
        ''' length. A 150-character string is held as is, and only whatever writes it to the
        ''' database meets the limit.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name() As System.String
            Get
                Return Me._Name
            End Get
            Set(ByVal Value As System.String)
                Me._Name = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-null int in the metadata. The class assigns no value itself, so a new object reads
        ''' Nothing until the constructor or setter provides one.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property SeqNo() As System.Nullable(Of Int32)
            Get
                Return Me._SeqNo
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._SeqNo = Value
            End Set
        End Property

        ''' <summary>
        ''' One of the string columns that allow database nulls, sized 255 in the metadata. Both
        ''' Nothing and an empty string are kept exactly as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As System.String
            Get
                Return Me._Remarks
            End Get
            Set(ByVal Value As System.String)
                Me._Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' Optional foreign key to ConstantId in p_Constant. AllowDbNull True means Nothing is an
        ''' expected value here, unlike AnnexId.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ConstantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ConstantId", FkTableName:="p_Constant", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ConstantId() As System.Nullable(Of Int32)
            Get
                Return Me._ConstantId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._ConstantId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null, with no default. No range or set of allowed codes is enforced, so any
        ''' Int32 is accepted.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Status() As System.Nullable(Of Int32)
            Get
                Return Me._Status
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._Status = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit column that allows nulls. The class never fills it, so whoever creates the record
        ''' must set it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The only attribute in this class with HasDefaultValue True, giving DefaultValue 0. The
        ''' property does not apply that default itself: a freshly constructed object returns
        ''' Nothing here until something assigns a date.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Nullable audit column paired with LastModifiedOn. The class does not keep the two in
        ''' step, so one can be set while the other is Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike CreatedOn, declares no default value. It stays Nothing until a caller assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing fields are written only by the full constructor and the setters above. Nullable
        ''' value types let each column carry a "not set" state that a plain Int32 or DateTime could
        ''' not.
        ''' </summary>
        Private _CoefficientHeadId As System.Nullable(Of Int32)

        Private _AnnexId As System.Nullable(Of Int32)

        ''' <summary>
        ''' Reference-type field, so it is Nothing by default, the same as the Nullable fields
        ''' beside it.
        ''' </summary>
        Private _Name As System.String

        Private _SeqNo As System.Nullable(Of Int32)

        Private _Remarks As System.String

        Private _ConstantId As System.Nullable(Of Int32)

        Private _Status As System.Nullable(Of Int32)

        Private _CreatedBy As System.Nullable(Of Int32)

        ''' <summary>
        ''' Holds the value exactly as assigned. No time zone or precision adjustment is made, even
        ''' though the attribute describes a datetime column with scale 3.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)

        Private _LastModifiedBy As System.Nullable(Of Int32)

        Private _LastModifiedOn As System.Nullable(Of DateTime)

    End Class

End Namespace
