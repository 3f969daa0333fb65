' Holds one nominee record as a plain data object with eight fields: nullable integers for the
' identifiers, age and relation, and strings for the name and three address lines. Each field is
' exposed by an overridable property that reads and writes its backing field with no checks or
' side effects. Each property also carries a column-info attribute giving its column name,
' database type, size and key flags, which code that reads those attributes can use to match the
' object to a table row. Either constructor can be used, and no property depends on another being
' set first.
Imports Pelravia.AdDataAccessComponent

Namespace Model 

''' <summary>
''' Summary description for sh_Nominee.
''' </summary>
Public Class sh_Nominee
#Region "Constructors"
    
    ''' <summary>
    ''' Leaves every field at Nothing, so the integer properties report HasValue as False and the
    ''' strings are Nothing until code assigns them one by one.
    ''' </summary>
    public sub new()
        
    End Sub 'New
	
	''' <summary>
	''' Copies each argument straight into its backing field without validation or trimming. Passing
	''' Nothing for nomineeid gives an object with no identifier yet, which fits a record whose
	''' identity column value has not been assigned.
	''' </summary>
	Public Sub New(ByVal nomineeid As System.Nullable(Of Integer), ByVal memberid As System.Nullable(Of Integer), ByVal nomineename As [String], ByVal address1 As [String], ByVal address2 As [String], ByVal address3 As [String], ByVal age As System.Nullable(Of Integer), ByVal relation As System.Nullable(Of Integer))
		_NomineeId = nomineeid
		_MemberId = memberid
		_NomineeName = nomineename
		_Address1 = address1
		_Address2 = address2
		_Address3 = address3
		_Age = age
		_Relation = relation
	End Sub		
#End Region

#Region "Public Properties"
	
	''' <summary>
	''' Nullable so an object can exist before it has an identifier. The attribute marks this column
	''' as the identity, auto-increment, read-only primary key that disallows database null, but the
	''' setter below still accepts any value, including Nothing.
	''' </summary>
	Private _NomineeId As System.Nullable(Of Integer)
	
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NomineeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
		IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property NomineeId() As System.Nullable(Of Integer)
		Get
			
				Return Me._NomineeId
			
		End Get
		Set
			 
				Me._NomineeId = value
			
		End Set
	End Property
	
	''' <summary>
	''' Nullable link to the owning member. The attribute flags it as a foreign key naming MemberId
	''' in sh_Member and allows database null, so a nominee with no member is representable here.
	''' </summary>
	Private _MemberId As System.Nullable(Of Integer)
	
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MemberId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="MemberId", FkTableName:="sh_Member", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property MemberId() As System.Nullable(Of Integer)
		Get
			
				Return Me._MemberId
			
		End Get
		Set
			 
				Me._MemberId = value
			
		End Set
	End Property
	
	''' <summary>
	''' The attribute declares a varchar of size 50. The setter does not check length or trim, so
	''' longer text is held unchanged until something else handles it.
	''' </summary>
	Private _NomineeName As [String]
	
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="NomineeName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property NomineeName() As [String]
		Get
			
				Return Me._NomineeName
			
		End Get
		Set
			 
				Me._NomineeName = value
			
		End Set
	End Property
	
	''' <summary>
	''' The address is split over three independent nullable varchar(50) properties; nothing in this
	''' class joins, orders or requires them, so any of the three can be Nothing while the others
	''' are set.
	''' </summary>
	Private _Address1 As [String]
	
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address1() As [String]
		Get
			
				Return Me._Address1
			
		End Get
		Set
			 
				Me._Address1 = value
			
		End Set
	End Property
	
	Private _Address2 As [String]
	
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address2() As [String]
		Get
			
				Return Me._Address2
			
		End Get
		Set
			 
				Me._Address2 = value
			
		End Set
	End Property
	
	Private _Address3 As [String]
	
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Address3() As [String]
		Get
			
				Return Me._Address3
			
		End Get
		Set
			 
				Me._Address3 = value
			
		End Set
	End Property
	
	''' <summary>
	''' Stored as a plain nullable int with no range check, so zero or negative values are kept
	''' exactly as given, and Nothing stands for an unknown age.
	''' </summary>
	Private _Age As System.Nullable(Of Integer)
	
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Age", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property Age() As System.Nullable(Of Integer)
		Get
			
				Return Me._Age
			
		End Get
		Set
			 
				Me._Age = value
			
		End Set
	End Property
	
	''' <summary>
	''' Held as an integer code rather than text; this class keeps no mapping from codes to names,
	''' so any value, Nothing included, is stored as passed.
	''' </summary>
	Private _Relation As System.Nullable(Of Integer)
	
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Relation", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
		IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
		IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property Relation() As System.Nullable(Of Integer)
		Get
			
				Return Me._Relation
			
		End Get
		Set
			 
				Me._Relation = value
			
		End Set
	End Property
#End Region	'Public Properties
End Class
End Namespace 'EntityClass sh_Nominee
