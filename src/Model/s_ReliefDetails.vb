' Holds one relief detail record as ten nullable values, each kept in a private field and exposed
' through an Overridable property. Each property carries an AdDbColumnInfo attribute recording its
' column name, database type, size, key and foreign-key facts. A record is built either empty,
' with every field Nothing, or from the ten-argument constructor, which fills all fields at once.
' No getter or setter checks, converts or links values, so rules stated in the attributes, such as
' a column not allowing nulls, are not enforced by this class.
Imports System

Namespace Model 
	''' <summary>
	''' Every property is Overridable, so a derived type can intercept reads and writes. The full
	''' constructor writes the fields directly and therefore never runs such overrides.
	''' </summary>
	Public Class s_ReliefDetails
		''' <summary>
		''' Leaves all ten fields at Nothing; callers fill them through the properties afterwards.
		''' </summary>
		Public Sub New()
		End Sub
	
		''' <summary>
		''' Parameters come in the same order as the fields below. Visual Basic names ignore case,
		''' so inside this body each parameter, such as reliefdetailid, hides the property of the
		''' same name. That is why every assignment targets an underscore field rather than a
		''' property.
		''' </summary>
		Public Sub New(ByVal reliefdetailid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal allowancedeductionid As Nullable(Of Integer), ByVal amount As Nullable(Of Decimal), ByVal reliefid As Nullable(Of Integer), ByVal mutiplefactor As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			_ReliefDetailId = reliefdetailid
			_EmployeeId = employeeid
			_AllowanceDeductionId = allowancedeductionid
			_Amount = amount
			_ReliefId = reliefid
			_MutipleFactor = mutiplefactor
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub
	
		Private _ReliefDetailId As Nullable(Of Integer)
		''' <summary>
		''' The attribute marks this column as identity, auto-increment, primary key and read-only.
		''' The property still has a public setter and keeps whatever is assigned, including
		''' Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ReliefDetailId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=true,IsAutoIncrement:=true,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=true,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=true,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property ReliefDetailId() As Nullable(Of Integer)
			Get
				Return _ReliefDetailId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				' Value is the setter's value parameter; Visual Basic treats the two spellings as
				' one name. The same holds in every setter below.
				_ReliefDetailId = Value
			End Set
		End Property
	
		Private _EmployeeId As Nullable(Of Integer)
		''' <summary>
		''' Recorded as a foreign key to EmployeeId in h_Employee, with AllowDbNull false. The
		''' Nullable field can still hold Nothing until a caller sets it.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="EmployeeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=true,FkColumnName:="EmployeeId",FkTableName:="h_Employee",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property EmployeeId() As Nullable(Of Integer)
			Get
				Return _EmployeeId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_EmployeeId = Value
			End Set
		End Property
	
		Private _AllowanceDeductionId As Nullable(Of Integer)
		''' <summary>
		''' Unlike EmployeeId and ReliefId, this column is not flagged as a foreign key and names no
		''' referenced table, although AllowDbNull is false.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AllowanceDeductionId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property AllowanceDeductionId() As Nullable(Of Integer)
			Get
				Return _AllowanceDeductionId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_AllowanceDeductionId = Value
			End Set
		End Property
	
		Private _Amount As Nullable(Of Decimal)
		''' <summary>
		''' Stored as a money column with SqlMoney as the provider type and precision 19. It is held
		''' here as a nullable Decimal, so no rounding or range check happens on assignment.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal,ColumnDescription:="",ColumnName:="Amount",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Decimal),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney),CoreDbType:="money")> _
		Public Overridable Property Amount() As Nullable(Of Decimal)
			Get
				Return _Amount
			End Get
			Set(ByVal value As Nullable(Of Decimal))
				_Amount = Value
			End Set
		End Property
	
		Private _ReliefId As Nullable(Of Integer)
		''' <summary>
		''' Recorded as a foreign key to ReliefId in s_Relief, with AllowDbNull false like the other
		''' identifying columns.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ReliefId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=true,FkColumnName:="ReliefId",FkTableName:="s_Relief",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property ReliefId() As Nullable(Of Integer)
			Get
				Return _ReliefId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_ReliefId = Value
			End Set
		End Property
	
		Private _MutipleFactor As Nullable(Of Integer)
		''' <summary>
		''' This is the first column whose attribute sets AllowDbNull to true, so Nothing is a
		''' permitted stored value here. All the columns from here down are marked the same way.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="MutipleFactor",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property MutipleFactor() As Nullable(Of Integer)
			Get
				Return _MutipleFactor
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_MutipleFactor = Value
			End Set
		End Property
	
		Private _CreatedBy As Nullable(Of Integer)
		''' <summary>
		''' The audit columns start here. CreatedBy and LastModifyBy hold integer ids, and CreatedOn
		''' and LastModifiedOn hold timestamps. None of them is set automatically by this class.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_CreatedBy = Value
			End Set
		End Property
	
		Private _CreatedOn As Nullable(Of DateTime)
		''' <summary>
		''' The attribute records a datetime column with precision 23 and scale 3. The CLR side is a
		''' nullable DateTime, so no conversion happens here.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property
	
		Private _LastModifyBy As Nullable(Of Integer)
		''' <summary>
		''' Pairs with LastModifiedOn below, but neither property updates the other. Setting one
		''' leaves the other unchanged.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifyBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.Int32),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
		Public Overridable Property LastModifyBy() As Nullable(Of Integer)
			Get
				Return _LastModifyBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_LastModifyBy = Value
			End Set
		End Property
	
		Private _LastModifiedOn As Nullable(Of DateTime)
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Global.System.DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				' The setter stores the value as given. It updates no other field and applies no
				' change tracking.
				_LastModifiedOn = Value
			End Set
		End Property
	
	End Class
	
End Namespace
