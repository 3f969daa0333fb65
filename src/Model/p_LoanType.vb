' Holds one row of a loan type table as a plain in-memory object with ten values: the id, the
' credit type it refers to, code, name, remarks, status and four audit fields. Each value sits in
' a private field behind an Overridable property. The property's AdDbColumnInfoAttribute carries
' the column's name, database type, size, nullability and key flags for the imported data access
' component to read. The class does no validation, no database work and no change tracking. A
' caller either uses the empty constructor and sets properties one by one, or passes all ten
' values to the full constructor.
Imports System.ComponentModel
Imports System
Imports AdDataAccessComponent

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can change how a value is read or stored.
    ''' The attributes are attached to the base properties.
    ''' </summary>
    Public Class p_LoanType
#Region "Variables and Properties"

        Private _LoanTypeId As Nullable(Of Int32)

        ''' <summary>
        ''' All fields start as Nothing. The nullable Int32 and DateTime fields therefore report
        ''' HasValue = False until something is assigned.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The ten arguments are positional and several neighbours share a type. Swapping createdby
        ''' with lastmodifiedby, or createdon with lastmodifiedon, still compiles and silently
        ''' stores the values in the wrong fields. Passing Nothing for any argument is accepted.
        ''' </summary>
        Public Sub New(ByVal loantypeid As Nullable(Of Int32), ByVal credittypeid As Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal remarks As String, ByVal status As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' The constructor writes the backing fields directly rather than through the
            ' properties. An override of a setter in a derived class is therefore not run for
            ' values given here.
            _LoanTypeId = loantypeid
            _CreditTypeId = credittypeid
            _Code = code
            _Name = name
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The metadata marks this column as the primary key, an identity, auto-increment and
        ''' read-only, and says it allows no nulls. The property is still Nullable and has a public
        ''' setter, so an object can exist with no id. Nothing in this class stops a caller from
        ''' overwriting the id.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LoanTypeId() As Nullable(Of Int32)
            Get
                Return _LoanTypeId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LoanTypeId = Value
            End Set
        End Property

        Private _CreditTypeId As Nullable(Of Int32)

        ''' <summary>
        ''' The metadata declares a foreign key to CreditTypeId in p_CreditType. The class only
        ''' stores the number and never checks that a matching credit type exists.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreditTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CreditTypeId", FkTableName:="p_CreditType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreditTypeId() As Nullable(Of Int32)
            Get
                Return _CreditTypeId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreditTypeId = Value
            End Set
        End Property

        Private _Code As String

        ''' <summary>
        ''' The column is described as a varchar of size 10 that allows nulls. The setter enforces
        ''' no length, so an 11-character code is held here without complaint and only meets the
        ''' size rule at the database.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal Value As String)
                _Code = Value
            End Set
        End Property

        Private _Name As String

        ''' <summary>
        ''' The metadata says Name allows no nulls and has size 100. The String property can still
        ''' hold Nothing or a longer value, since nothing here checks either rule.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        Private _Remarks As String

        ''' <summary>
        ''' Remarks is described as a nullable varchar of size 255. As with Code, the length is
        ''' recorded only in the metadata and not enforced by the setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        Private _Status As Nullable(Of Int32)

        ''' <summary>
        ''' Status is described as a non-null int column. This class gives no meaning to its values
        ''' and accepts any Int32 or Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property Status() As Nullable(Of Int32)
            Get
                Return _Status
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _Status = Value
            End Set
        End Property

        Private _CreatedBy As Nullable(Of Int32)

        ''' <summary>
        ''' CreatedBy, like LastModifiedBy, is a nullable int audit column with no foreign key
        ''' declared in its metadata. It is kept as a bare number.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

        Private _CreatedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' This is the only column whose metadata sets HasDefaultValue to True. The class itself
        ''' still leaves CreatedOn as Nothing when no value is supplied.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _LastModifiedBy As Nullable(Of Int32)

        ''' <summary>
        ''' The class sets neither audit field automatically. A caller that changes an object must
        ''' assign LastModifiedBy and LastModifiedOn itself if they are to change.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Both DateTime audit columns share the same metadata apart from the default value flag:
        ''' nullable datetime of size 8. A Nothing here means the time was never set on this object.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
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
End Namespace
