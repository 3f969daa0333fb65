Imports System
Namespace Model
	''' <summary>
	''' Holds one i_Object row, with a property for each column. Every value can be Nothing, and the
	''' data-access class treats Nothing as "not set": it inserts NULL for it and leaves the column
	''' out of updates.
	''' </summary>
	Public Class i_Object

		''' <summary>
		''' The parameterless constructor leaves every property as Nothing. The data-access mapping
		''' routines create instances this way before filling them.
		''' </summary>
		Public Sub New()
		End Sub


		''' <summary>
		''' Sets all seven fields directly, without running the property setters.
		''' </summary>
		Public Sub New(ByVal objectid As Integer?, ByVal inventorycategoryid As Integer?, ByVal paramname As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
			Me._ObjectId = objectid
			Me._InventoryCategoryId = inventorycategoryid
			Me._ParamName = paramname
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

        Private _ObjectId As Integer?
        ''' <summary>
        ''' The column attribute marks ObjectId as identity, primary key and read-only. To match
        ''' this, the insert statement leaves it out and reads the generated value back, while
        ''' update and delete use it only in the WHERE clause.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="ObjectId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ObjectId() As Integer?
            Get
                Return _ObjectId
            End Get
            Set(ByVal value As Integer?)
                _ObjectId = value
            End Set
        End Property

        Private _InventoryCategoryId As Integer?
        ''' <summary>
        ''' The attribute records this column as a foreign key to InventoryCategoryId in
        ''' g_InventoryCategory. On update, Int32.MinValue in this property is written as NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InventoryCategoryId() As Integer?
            Get
                Return _InventoryCategoryId
            End Get
            Set(ByVal value As Integer?)
                _InventoryCategoryId = value
            End Set
        End Property

        Private _ParamName As String
        ''' <summary>
        ''' The attribute gives a size of 20 for a varchar column. Nothing here limits the string's
        ''' length before it is sent.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.String, ColumnDescription:="", ColumnName:="ParamName", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ParamName() As String
            Get
                Return _ParamName
            End Get
            Set(ByVal value As String)
                _ParamName = value
            End Set
        End Property

        Private _CreatedBy As Integer?
        ''' <summary>
        ''' Nullable integer. Nothing means no value, and on update Int32.MinValue clears the column
        ''' to NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As DateTime?
        ''' <summary>
        ''' The attribute states that the column has a default value. Even so, the insert statement
        ''' sends NULL when this property is Nothing, so it does not rely on that default.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As DateTime?)
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As Integer?
        ''' <summary>
        ''' Same conventions as CreatedBy: Nothing leaves the column out of updates, and
        ''' Int32.MinValue stores NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As DateTime?
        ''' <summary>
        ''' On update, the default DateTime value stores NULL, and Nothing leaves the column
        ''' unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As DateTime?)
                _LastModifiedOn = value
            End Set
        End Property

	End Class

End Namespace
