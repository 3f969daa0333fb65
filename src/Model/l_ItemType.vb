Imports System
Imports Pelravia.AdDataAccessComponent

Namespace Model
	''' <summary>
	''' Holds one l_ItemType row in memory; every value field is Nullable, so the data-access code
	''' can tell a value that was never set (Nothing) from a real one when it builds NULLs and
	''' partial updates.
	''' </summary>
	Public Class l_ItemType
		
		''' <summary>
		''' Nothing in these fields means "no value": Insert writes it as NULL, Update leaves that
		''' column out of its SET clause, and BuildList leaves a field as Nothing when its column is
		''' NULL.
		''' </summary>
		Private _ItemTypeId As Nullable(Of Decimal)
		Private _ItemType As String
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifyBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		
		''' <summary>
		''' The parameterless constructor leaves every field Nothing; BuildList, ToListOfObjects and
		''' ToListOfObjects's property scan all rely on it.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Sets all six fields in one call, in the same order as the table's columns listed in the
		''' attributes below; any argument may be Nothing.
		''' </summary>
		Public Sub New(ByVal itemtypeid As Nullable(Of Decimal), _
					   ByVal itemtype As String, _
					   ByVal createdby As Nullable(Of Int32), _
					   ByVal createdon As Nullable(Of DateTime), _
					   ByVal lastmodifyby As Nullable(Of Int32), _
					   ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._ItemTypeId = itemtypeid
			Me._ItemType = itemtype
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifyBy = lastmodifyby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		
        ''' <summary>
        ''' The metadata marks ItemTypeId as the identity primary key of type numeric(18,0) and as
        ''' read-only, which matches Insert leaving it out of the column list and reading it back
        ''' with scope_identity.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Decimal, _
                        ColumnDescription:="", _
                        ColumnName:="ItemTypeId", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=17, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=False, _
                        IsIdentity:=True, _
                        IsAutoIncrement:=True, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Decimal), _
                        IsPrimaryKey:=True, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=True, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=18, _
                        NumericScale:=0, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), _
                        CoreDbType:="numeric")>  _
        Public Overridable Property ItemTypeId() As Nullable(Of Decimal)
            Get
                Return _ItemTypeId
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                ' The setter stays public even though the column is marked read-only, because
                ' BuildList and ToListOfObjects fill the key from query results through this
                ' property.
                _ItemTypeId = value
            End Set
        End Property
		
        ''' <summary>
        ''' ItemType maps to a varchar column of size 100 that is marked as not nullable, so an
        ''' ItemType of Nothing sent by Insert as NULL depends on the database accepting it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.String, _
                        ColumnDescription:="", _
                        ColumnName:="ItemType", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=100, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(String), _
                        IsPrimaryKey:=False, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=255, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                        CoreDbType:="varchar")>  _
        Public Overridable Property ItemType() As String
            Get
                Return _ItemType
            End Get
            Set(ByVal Value As String)
                _ItemType = value
            End Set
        End Property
		
        ''' <summary>
        ''' CreatedBy maps to a nullable int column; Update treats Int32.MinValue in this property
        ''' as a request to store NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="CreatedBy", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=4, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        IsPrimaryKey:=False, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int")>  _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property
		
        ''' <summary>
        ''' CreatedOn maps to a nullable datetime column; Insert and Update both turn
        ''' DateTime.MinValue into NULL, so that value never reaches the database.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, _
                        ColumnDescription:="", _
                        ColumnName:="CreatedOn", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=8, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(DateTime), _
                        IsPrimaryKey:=False, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=23, _
                        NumericScale:=3, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                        CoreDbType:="datetime")>  _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
		
        ''' <summary>
        ''' LastModifyBy has the same int metadata as CreatedBy, and Update gives Int32.MinValue the
        ''' same NULL meaning.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="LastModifyBy", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=4, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        IsPrimaryKey:=False, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int")>  _
        Public Overridable Property LastModifyBy() As Nullable(Of Int32)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LastModifyBy = value
            End Set
        End Property
		
        ''' <summary>
        ''' LastModifiedOn has the same datetime metadata as CreatedOn, and DateTime.MinValue is
        ''' stored as NULL by both Insert and Update.
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, _
                        ColumnDescription:="", _
                        ColumnName:="LastModifiedOn", _
                        ColumnOrdinal:=0, _
                        ColumnSize:=8, _
                        IsUnique:=False, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(DateTime), _
                        IsPrimaryKey:=False, _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing, _
                        NumericPrecision:=23, _
                        NumericScale:=3, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                        CoreDbType:="datetime")>  _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property
		
	End Class
End Namespace
