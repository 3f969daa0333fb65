Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Namespace Model
	''' <summary>
	''' Each table column is held as a nullable value. Nothing marks a field as not set: the data
	''' access layer skips it in updates and stores it as a null on insert.
	''' </summary>
	Public Class s_CooperativeMast
	
		''' <summary>
		''' The parameterless constructor leaves every field Nothing. BuildList and ToListOfObjects
		''' rely on it to create an empty object and then fill it.
		''' </summary>
		Sub New()
	
		End Sub
	
		''' <summary>
		''' All six fields are set in one call, including CoopertiveID. Insert does not send that
		''' id, because the database generates it.
		''' </summary>
		Sub New(coopertiveid As Nullable(Of Integer),coopertivedescription As String,createdby As Nullable(Of Integer),createdon As Nullable(Of DateTime),lastmodifyby As Nullable(Of Integer),lastmodifiedon As Nullable(Of DateTime))
			_CoopertiveID = coopertiveid
			_CoopertiveDescription = coopertivedescription
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub
	
		''' <summary>
		''' The backing fields are reached only through the Overridable properties below, which add
		''' no checks or conversions.
		''' </summary>
		Private 		_CoopertiveID as Nullable(Of Integer)  
		Private 		_CoopertiveDescription as String  
		Private 		_CreatedBy as Nullable(Of Integer)  
		Private 		_CreatedOn as Nullable(Of DateTime)  
		Private 		_LastModifyBy as Nullable(Of Integer)  
		Private 		_LastModifiedOn as Nullable(Of DateTime)  
	
		''' <summary>
		''' The attribute marks this column as the identity and primary key, and as read-only. It
		''' matches Insert leaving the id out and reading it back, and Update and Delete using it as
		''' the default match.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CoopertiveID"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=4  	, NumericPrecision:=10  	, NumericScale:=255  	, DataType:= GetType(System.Int32)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.Int32	,AllowDbNull:=false 	,IsAutoIncrement:=true 	,IsIdentity:=true 	,IsKey:=false 	,IsReadOnly := True 	,IsUnique:=false  	, IsPrimaryKey:= True	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="int"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property CoopertiveID As Nullable(Of Integer) 
			Get
				Return _CoopertiveID
			End Get
			Set (value As Nullable(Of Integer))
				_CoopertiveID = value
			End Set
		End Property
	
		''' <summary>
		''' The attribute records a text column of size 100 that is not nullable. A Nothing
		''' description is still sent as a database null on insert.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CoopertiveDescription"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=100  	, NumericPrecision:=255  	, NumericScale:=255  	, DataType:= GetType(System.String)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.String	,AllowDbNull:=false 	,IsAutoIncrement:=false 	,IsIdentity:=false 	,IsKey:=false 	,IsReadOnly := False 	,IsUnique:=false  	, IsPrimaryKey:= False	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="varchar"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property CoopertiveDescription As String 
			Get
				Return _CoopertiveDescription
			End Get
			Set (value As String)
				_CoopertiveDescription = value
			End Set
		End Property
	
		''' <summary>
		''' This is an int column that allows nulls. In Update, Int32.MinValue is the value that
		''' clears it, because Nothing leaves it unchanged.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CreatedBy"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=4  	, NumericPrecision:=10  	, NumericScale:=255  	, DataType:= GetType(System.Int32)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.Int32	,AllowDbNull:=true 	,IsAutoIncrement:=false 	,IsIdentity:=false 	,IsKey:=false 	,IsReadOnly := False 	,IsUnique:=false  	, IsPrimaryKey:= False	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="int"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property CreatedBy As Nullable(Of Integer) 
			Get
				Return _CreatedBy
			End Get
			Set (value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property
	
		''' <summary>
		''' This is a datetime column that allows nulls. DateTime.MinValue is sent as a null by both
		''' Insert and Update.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CreatedOn"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=8  	, NumericPrecision:=23  	, NumericScale:=3  	, DataType:= GetType(System.DateTime)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.DateTime	,AllowDbNull:=true 	,IsAutoIncrement:=false 	,IsIdentity:=false 	,IsKey:=false 	,IsReadOnly := False 	,IsUnique:=false  	, IsPrimaryKey:= False	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="datetime"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property CreatedOn As Nullable(Of DateTime) 
			Get
				Return _CreatedOn
			End Get
			Set (value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property
	
		''' <summary>
		''' LastModifyBy follows the same null rules as CreatedBy: Nothing skips it in Update, and
		''' Int32.MinValue clears it there.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="LastModifyBy"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=4  	, NumericPrecision:=10  	, NumericScale:=255  	, DataType:= GetType(System.Int32)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.Int32	,AllowDbNull:=true 	,IsAutoIncrement:=false 	,IsIdentity:=false 	,IsKey:=false 	,IsReadOnly := False 	,IsUnique:=false  	, IsPrimaryKey:= False	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="int"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property LastModifyBy As Nullable(Of Integer) 
			Get
				Return _LastModifyBy
			End Get
			Set (value As Nullable(Of Integer))
				_LastModifyBy = value
			End Set
		End Property
	
		''' <summary>
		''' LastModifiedOn follows the same null rules as CreatedOn: DateTime.MinValue becomes a
		''' null in both Insert and Update.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="LastModifiedOn"  , ColumnDescription:="" ,  ColumnOrdinal:= 0      	,ColumnSize:=8  	, NumericPrecision:=23  	, NumericScale:=3  	, DataType:= GetType(System.DateTime)	, DataTypeName:=Nothing	, DbType:= System.Data.DbType.DateTime	,AllowDbNull:=true 	,IsAutoIncrement:=false 	,IsIdentity:=false 	,IsKey:=false 	,IsReadOnly := False 	,IsUnique:=false  	, IsPrimaryKey:= False	, HasDefaultValue:=false , DefaultValue:=Nothing , CoreDbType:="datetime"	 ,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime)	,IsForeignKey:=false	, FkColumnName:=Nothing	, FkTableName:=Nothing	 )> _
		Public Overridable Property LastModifiedOn As Nullable(Of DateTime) 
			Get
				Return _LastModifiedOn
			End Get
			Set (value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property
	
	End Class
End Namespace
