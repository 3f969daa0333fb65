' Holds one inventory category record as a plain in-memory object: eight nullable backing fields,
' two constructors that fill them, and one read/write property per field. Each property carries an
' AdDbColumnInfoAttribute describing the matching table column: its name, database type, size,
' nullability, and key and foreign-key details. Code that reads these attributes can use them to
' map the object to and from the table. The class itself does no validation, conversion or
' persistence. Getters return the field as stored and setters overwrite it, so nothing here
' enforces the limits the attributes declare.
Namespace Model
#Region "g_InventoryCategory"
''' <summary>
''' This object represents the properties and methods of a g_InventoryCategory.
''' </summary>
Public Class g_InventoryCategory
#Region " Variable Declaration "

    ''' <summary>
    ''' Every field is a Nullable or a String, so Nothing stands for a value not yet set or a
    ''' database null; an instance from the empty constructor holds Nothing in all eight.
    ''' </summary>
    Private _InventoryCategoryId As System.Nullable(Of Int32)
    Private _Name As String
    Private _Type As System.Nullable(Of Boolean)
    Private _AccountHeadId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The four audit fields from here down are the only ones whose attributes allow a database
    ''' null; the first four are marked AllowDbNull False.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves every field as Nothing; values can then be set one by one through the properties.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Assigns each argument to its field in declaration order, with no checks. Several
    ''' neighbouring parameters share a type, so swapping createdby with lastmodifiedby, or
    ''' createdon with lastmodifiedon, still compiles and silently stores the values in the wrong
    ''' fields.
    ''' </summary>
    Public Sub New(ByVal inventorycategoryid As System.Nullable(Of Int32), ByVal name As String, ByVal type As System.Nullable(Of Boolean), ByVal accountheadid As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        _InventoryCategoryId = inventorycategoryid
        _Name = name
        _Type = type
        _AccountHeadId = accountheadid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The attribute flags this column as identity, auto-increment, primary key and read-only,
    ''' while the property itself accepts any assigned value, including Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InventoryCategoryId() As System.Nullable(Of Int32)

        Get
            Return _InventoryCategoryId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _InventoryCategoryId = value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 30 with CoreDbType varchar describes the column limit; the setter neither trims
    ''' nor checks length, so a 40-character name is kept in full on this object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Name() As String

        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable Boolean mapped to a bit column: the attribute disallows null, but the property
    ''' can still hold three states in memory (True, False, Nothing) against two in the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property Type() As System.Nullable(Of Boolean)

        Get
            Return _Type
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _Type = value
        End Set
    End Property

    ''' <summary>
    ''' FkTableName g_AccountHead with FkColumnName AccountHeadId links each category to an account
    ''' head row; no existence check happens when this value is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
   Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)

        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' Audit column with AllowDbNull True, so Nothing here corresponds to a permitted null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)

        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only property whose attribute sets HasDefaultValue True, marking the column as
    ''' having a database-side default.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)

        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)

        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Setting one audit property never updates another, so the modification stamp and
    ''' LastModifiedBy must each be assigned explicitly alongside any change.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)

        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
#End Region
End Namespace
