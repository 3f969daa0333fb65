Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model

#Region "g_Step"

    '''<summary>
    ''' This object represents the properties and methods of a g_Step.
    '''</summary>
    Public Class g_Step
#Region "Declarations"

        ''' <summary>
        ''' Holds the step's key, and it is Nothing until the full constructor or the setter assigns
        ''' it. The attribute on StepId marks the column as identity, auto-increment, primary key
        ''' and read-only, but this class still lets any value be written.
        ''' </summary>
        Private _StepId As Nullable(Of Integer)

        ''' <summary>
        ''' This field is nullable in memory, yet its column metadata says AllowDbNull False, so a
        ''' g_Step can hold Nothing here even though the mapped column is declared not null.
        ''' </summary>
        Private _StepNumber As Nullable(Of Integer)

        ''' <summary>
        ''' No length check happens here, so a string longer than the 50 characters declared for the
        ''' varchar column is kept exactly as given.
        ''' </summary>
        Private _Description As String

        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are plain storage. Nothing in
        ''' this class stamps them, so they keep only what the constructor or setters supply.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)

        Private _CreatedOn As Nullable(Of DateTime)

        Private _LastModifiedBy As Nullable(Of Integer)

        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field Nothing, so a caller can create an empty instance and then fill it
        ''' one property at a time.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument straight into its matching field, with no validation, so Nothing
        ''' values pass through unchanged. Several neighbouring parameters share a type: swapping
        ''' stepid and stepnumber, or createdby and lastmodifiedby, still compiles and silently
        ''' stores the values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal stepid As Nullable(Of Integer), ByVal stepnumber As Nullable(Of Integer), ByVal description As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._StepId = stepid
            Me._StepNumber = stepnumber
            Me._Description = description
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' The column metadata describes a 4-byte int with precision 10, and SqlInt32 as its
        ''' provider type. It is the only property in the class flagged as identity, auto-increment,
        ''' primary key and read-only.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StepId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property StepId() As Nullable(Of Integer)
            Get
                Return _StepId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' This is a plain assignment that raises no event and records no change, and every
                ' other setter in the class works the same way. Because each property is
                ' Overridable, a subclass is the only place that could intercept reads or writes.
                _StepId = Value
            End Set
        End Property

        ''' <summary>
        ''' StepNumber is the one non-key column declared with AllowDbNull False, while Description
        ''' and the audit columns all allow nulls.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StepNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property StepNumber() As Nullable(Of Integer)
            Get
                Return _StepNumber
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _StepNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is described as varchar with size 50 and SqlString as its provider type.
        ''' NumericPrecision and NumericScale are both 255 here, unlike the int and datetime
        ''' columns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal Value As String)
                _Description = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy uses the same int metadata as LastModifiedBy: 4 bytes, precision 10, nullable,
        ''' with no default declared.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn is the only column whose attribute sets HasDefaultValue True, paired with
        ''' DefaultValue 0. No code in this class applies that default, so a new instance still
        ''' holds Nothing here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The datetime metadata gives size 8, precision 23 and scale 3, the same values as
        ''' CreatedOn, but this column declares no default value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region
    End Class

#End Region

End Namespace
