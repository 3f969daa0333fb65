' Holds one row of a denomination table as a plain in-memory record with no behaviour beyond
' storing values. Each public property reads and writes a matching private nullable field, and the
' AdDbColumnInfo attribute on it records that column's name, SQL type, size, precision, scale,
' nullability and key flags as metadata. Objects are filled either through the nine-argument
' constructor or by setting properties one at a time. Nothing is validated on the way in, so any
' value can be Nothing in memory, even where the column metadata says nulls are not allowed.
Imports Pelravia.Framework.Dal

Namespace Model
Public Class x_Denomination
#Region "Constructors"
    ''' <summary>
    ''' Leaves every backing field as Nothing, so a caller that builds the object property by
    ''' property starts from an all-empty record.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument straight into its backing field, not through the properties, so a
    ''' subclass that overrides a setter does not see these values pass through it. The arguments
    ''' follow the property order. Swapping two Int32? arguments such as createdby and
    ''' lastmodifiedby still compiles but stores them under the wrong columns.
    ''' </summary>
    Public Sub New(denominationid As Int32?, denomination As Int32?, createdby As Int32?, createdon As DateTime?, lastmodifiedby As Int32?, lastmodifiedon As DateTime?, factor As Decimal?, denominationvalue As Decimal?, denominationunitid As Int32?)
        _DenominationId = denominationid
        _Denomination = denomination
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _Factor = factor
        _DenominationValue = denominationvalue
        _DenominationUnitId = denominationunitid
    End Sub

#End Region
    ''' <summary>
    ''' Marked as identity, auto-increment, primary key and read-only, so the metadata names the
    ''' database as the source of this number. A freshly constructed object holds Nothing here until
    ''' something assigns it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, datatypename:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coredbtype:="int")> _
    Public Overridable Property DenominationId() As Nullable(Of Int32)
        Get
            Return _DenominationId
        End Get
        Set(value As Nullable(Of Int32))
            _DenominationId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing store read by the getter and written both by the setter and directly by the
    ''' constructor.
    ''' </summary>
    Private _DenominationId As Nullable(Of Int32)
    ''' <summary>
    ''' Declared as an int column that disallows nulls, yet the Nullable type lets the property hold
    ''' Nothing. Any non-null rule must therefore be applied outside this class.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="Denomination", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coredbtype:="int")> _
    Public Overridable Property Denomination() As Nullable(Of Int32)
        Get
            Return _Denomination
        End Get
        Set(value As Nullable(Of Int32))
            _Denomination = value
        End Set
    End Property
    Private _Denomination As Nullable(Of Int32)
    ''' <summary>
    ''' The audit columns CreatedBy and CreatedOn allow nulls, and nothing in this class fills them.
    ''' Setting them is left entirely to the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coredbtype:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' A datetime column with precision 23 and scale 3, meaning three fractional-second digits in
    ''' the metadata. The .NET DateTime kept in memory can carry finer ticks than that.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coredbtype:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' As with CreatedBy, changing another property does not update this value. The setter only
    ''' stores what it is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coredbtype:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable like the other audit columns. CreatedOn and LastModifiedOn are independent fields,
    ''' and this class never compares or orders them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coredbtype:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' A decimal with precision 18 and scale 3 allows up to 15 digits before the point and 3 after.
    ''' For example, 12.5 fits as 12.500, while 0.1234 has one decimal digit more than the declared
    ''' scale. The column disallows nulls, though the property accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Factor", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), coredbtype:="decimal")> _
    Public Overridable Property Factor() As Nullable(Of Decimal)
        Get
            Return _Factor
        End Get
        Set(value As Nullable(Of Decimal))
            _Factor = value
        End Set
    End Property
    Private _Factor As Nullable(Of Decimal)
    ''' <summary>
    ''' Flagged read-only and nullable, with precision 29 rather than the 18 used by Factor. The
    ''' setter still accepts any value, and this class does not enforce the read-only flag itself.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Decimal, ColumnDescription:="", ColumnName:="DenominationValue", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=29, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), coredbtype:="decimal")> _
    Public Overridable Property DenominationValue() As Nullable(Of Decimal)
        Get
            Return _DenominationValue
        End Get
        Set(value As Nullable(Of Decimal))
            _DenominationValue = value
        End Set
    End Property
    Private _DenominationValue As Nullable(Of Decimal)
    ''' <summary>
    ''' Foreign key pointing at column DenominationUnitId of table x_DenominationUnit. Only the
    ''' Int32 key is kept here; no related row is loaded or checked for existence.
    ''' </summary>
    <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="DenominationUnitId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, datatypename:=Nothing, datatype:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationUnitId", FkTableName:="x_DenominationUnit", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coredbtype:="int")> _
    Public Overridable Property DenominationUnitId() As Nullable(Of Int32)
        Get
            Return _DenominationUnitId
        End Get
        Set(value As Nullable(Of Int32))
            _DenominationUnitId = value
        End Set
    End Property
    ''' <summary>
    ''' Holds just the key value. Keeping it consistent with x_DenominationUnit depends on code
    ''' outside this record.
    ''' </summary>
    Private _DenominationUnitId As Nullable(Of Int32)
End Class
End Namespace
