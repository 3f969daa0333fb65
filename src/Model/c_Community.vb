Imports System
Imports System.Data

Imports System.Data.SqlTypes


Namespace Model
#Region "c_Community Class"
	''' <summary>
    ''' c_Community Model.
	''' </summary>
	
	Public Class c_Community
#Region "Variables"

#End Region


#Region "Properties"
	
		''' <summary>
		''' The attribute describes a non-null, read-only int column that is the primary key and an
		''' identity, auto-incrementing column, so the database is expected to produce its value.
		''' The property is still Nullable(Of Integer) with a public setter, which lets an instance
		''' hold Nothing before it has a key.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommunityId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
            DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CommunityId() As Nullable(Of Integer)
			Get
                Return _CommunityId
			End Get
			Set (value As Nullable(Of Integer))
                 ' The value is stored as given; the setter does not check the read-only flag in
                 ' the attribute.
                 _CommunityId = value
			End Set
		End Property
	
		''' <summary>
		''' The metadata describes a non-null varchar column of at most 200 characters, but the
		''' property enforces neither limit, so a caller can store Nothing or a longer string.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CommunityName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
            DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
		Public Overridable Property CommunityName() As String
			Get
                Return _CommunityName
			End Get
			Set (value As String)
                 ' No trimming or length check happens here; a 250-character name, for example, is
                 ' kept whole in the field.
                 _CommunityName = value
			End Set
		End Property
	
		''' <summary>
		''' Unlike CommunityId and CommunityName, this column allows NULL, which matches the
		''' Nullable(Of Integer) type: Nothing here stands for a NULL CreatedBy value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
            DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
                Return _CreatedBy
			End Get
			Set (value As Nullable(Of Integer))
                 _CreatedBy = value
			End Set
		End Property
	
		''' <summary>
		''' The metadata gives precision 23 and scale 3, the SQL Server datetime format with three
		''' fractional-second digits. The .NET DateTime held here can carry finer ticks than that.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
            DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
            ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
                Return _CreatedOn
			End Get
			Set (value As Nullable(Of DateTime))
                 ' Nothing in this class fills CreatedOn automatically, so it stays Nothing unless
                 ' a caller or the full constructor supplies it.
                 _CreatedOn = value
			End Set
		End Property
	
		''' <summary>
		''' This column has the same nullable int layout as CreatedBy. The class neither links the
		''' two audit pairs nor requires LastModifiedOn to be later than CreatedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
            DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
                Return _LastModifiedBy
			End Get
			Set (value As Nullable(Of Integer))
                 _LastModifiedBy = value
			End Set
		End Property
	
		''' <summary>
		''' This is a nullable datetime like CreatedOn, with the same precision and scale.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
            IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
            DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
            IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
            ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
                Return _LastModifiedOn
			End Get
			Set (value As Nullable(Of DateTime))
                 ' The value is stored unchanged; setting other properties never updates it.
                 _LastModifiedOn = value
			End Set
		End Property
	

#End Region


#Region "Constructors"


		''' <summary>
		''' Public Instance Constructor
		''' </summary>
		Public Sub New()
		End Sub
	

		''' <summary>
		''' Public Instance Constructor
		''' </summary>
		''' <param name="communityid">Nullable(Of Integer)</param>
		''' <param name="communityname">String</param>
		''' <param name="createdby">Nullable(Of Integer)</param>
		''' <param name="createdon">Nullable(Of DateTime)</param>
		''' <param name="lastmodifiedby">Nullable(Of Integer)</param>
		''' <param name="lastmodifiedon">Nullable(Of DateTime)</param>
		Public Sub New(ByVal communityid As Nullable(Of Integer), ByVal communityname As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

            ' The constructor writes the backing fields directly rather than through the
            ' Overridable properties, so a derived class's property overrides do not run during
            ' construction.
            Me._CommunityId = communityid
            ' Each argument goes to the field of the same column. Passing Nothing for communityid
            ' gives an instance with no key, just as the parameterless constructor does.
            Me._CommunityName = communityname
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon

		End Sub
#End Region

#Region "Private Variables"
		
        ''' <summary>
        ''' Each backing field defaults to Nothing, so an object made with the parameterless
        ''' constructor has every property unset until it is assigned.
        ''' </summary>
        Private _CommunityId As Nullable(Of Integer)
        Private _CommunityName As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
		#End Region
End Class
#End Region
End Namespace
