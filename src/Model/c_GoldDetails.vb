' Holds one gold-details row in memory. Each public property reads and writes its own private
' nullable field. An AdDbColumnInfo attribute on each property records the matching column's name,
' database type, size, nullability and key or foreign-key role, but the class itself never reads
' those attributes. A row can be created empty and filled property by property, or filled in one
' step through the fifteen-argument constructor, which writes the backing fields directly.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived type can intercept reads and writes. The setters
''' shown here store the value exactly as given, with no checks, so the nullability and size limits
''' recorded in the attributes are not enforced by this class.
''' </summary>
Public Class c_GoldDetails
	Inherits AdEntity
		#Region "Property Members"

	''' <summary>
	''' The attribute marks this column as primary key, identity, auto-increment and read-only, so
	''' the database supplies its value. A row not yet stored can hold Nothing here because the
	''' property type is Nullable, even though the column itself has AllowDbNull False. IsReadOnly
	''' describes the column only, since the property still has a public setter.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="GoldDetailsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
	Public Overridable Property GoldDetailsId() As System.Nullable(Of Integer) 
   			Get
				Return _GoldDetailsId
			End Get
			Set (ByVal value As System.Nullable(Of Integer))
				_GoldDetailsId = Value
			End Set							
		End Property
		''' <summary>
		''' Backing field for GoldDetailsId. It starts as Nothing when the parameterless constructor
		''' is used.
		''' </summary>
		Private _GoldDetailsId As System.Nullable(Of Integer)


	''' <summary>
	''' Foreign key to the AccountId column of b_Account, and the column does not allow null. The
	''' setter still accepts Nothing, so a row built without an account is only rejected, if at all,
	''' outside this class.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
	Public Overridable Property AccountId() As System.Nullable(Of Integer) 
   			Get
				Return _AccountId
			End Get
			Set (ByVal value As System.Nullable(Of Integer))
				_AccountId = Value
			End Set							
		End Property
		''' <summary>
		''' Backing field for AccountId. The constructor writes it directly, bypassing the setter.
		''' </summary>
		Private _AccountId As System.Nullable(Of Integer)


	''' <summary>
	''' The column is a required varchar limited to 1000 characters. The setter neither trims nor
	''' measures the text, so a 1200-character string is kept whole in the object, and an empty
	''' string is kept as empty rather than turned into Nothing.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="OrnamentDetails", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
	Public Overridable Property OrnamentDetails() As String 
   			Get
				Return _OrnamentDetails
			End Get
			Set (ByVal value As String)
				_OrnamentDetails = Value
			End Set							
		End Property
		''' <summary>
		''' Backing field for OrnamentDetails. It is Nothing until set, which differs from the empty
		''' string.
		''' </summary>
		Private _OrnamentDetails As String


	''' <summary>
	''' The column uses the money type (SqlMoney, precision 19) and allows null. In memory, Nothing
	''' means no value was given, which is distinct from a stored 0D.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="GrossWeight", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
	Public Overridable Property GrossWeight() As System.Nullable(Of Decimal) 
   			Get
				Return _GrossWeight
			End Get
			Set (ByVal value As System.Nullable(Of Decimal))
				_GrossWeight = Value
			End Set							
		End Property
		Private _GrossWeight As System.Nullable(Of Decimal)


	''' <summary>
	''' Same storage rules as GrossWeight: money column, nullable, no range check. Nothing here ties
	''' NetWeight to GrossWeight, so a net value larger than the gross value is stored as given.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="NetWeight", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
	Public Overridable Property NetWeight() As System.Nullable(Of Decimal) 
   			Get
				Return _NetWeight
			End Get
			Set (ByVal value As System.Nullable(Of Decimal))
				_NetWeight = Value
			End Set							
		End Property
		Private _NetWeight As System.Nullable(Of Decimal)


	''' <summary>
	''' Carratte is another nullable money column held as Nullable(Of Decimal). Its value passes
	''' through unchanged, with no bounds applied in this class.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Carratte", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
	Public Overridable Property Carratte() As System.Nullable(Of Decimal) 
   			Get
				Return _Carratte
			End Get
			Set (ByVal value As System.Nullable(Of Decimal))
				_Carratte = Value
			End Set							
		End Property
		Private _Carratte As System.Nullable(Of Decimal)


	''' <summary>
	''' Unlike the weight columns, this money column has AllowDbNull False. The property can still
	''' hold Nothing, so a value must be supplied before the row meets the column's rule.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="ValueByBank", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
	Public Overridable Property ValueByBank() As System.Nullable(Of Decimal) 
   			Get
				Return _ValueByBank
			End Get
			Set (ByVal value As System.Nullable(Of Decimal))
				_ValueByBank = Value
			End Set							
		End Property
		Private _ValueByBank As System.Nullable(Of Decimal)


	''' <summary>
	''' CreatedBy is a nullable int column with no foreign-key link recorded in its attribute. No
	''' code in this class fills it automatically, so callers must set it themselves.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer) 
   			Get
				Return _CreatedBy
			End Get
			Set (ByVal value As System.Nullable(Of Integer))
				_CreatedBy = Value
			End Set							
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)


	''' <summary>
	''' The column is SQL datetime (SqlDateTime, precision 23, scale 3). That type covers a narrower
	''' date range than .NET Date and rounds to about 3 milliseconds, so a value such as
	''' Date.MinValue can be held here but does not fit the column.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
	Public Overridable Property CreatedOn() As System.Nullable(Of Date) 
   			Get
				Return _CreatedOn
			End Get
			Set (ByVal value As System.Nullable(Of Date))
				_CreatedOn = Value
			End Set							
		End Property
		Private _CreatedOn As System.Nullable(Of Date)


	''' <summary>
	''' LastModifiedBy is a nullable int with no foreign key, and like CreatedBy it is not updated
	''' by any code in this class.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer) 
   			Get
				Return _LastModifiedBy
			End Get
			Set (ByVal value As System.Nullable(Of Integer))
				_LastModifiedBy = Value
			End Set							
		End Property
		Private _LastModifiedBy As System.Nullable(Of Integer)


	''' <summary>
	''' Same datetime column type and range limits as CreatedOn. Nothing in this class keeps it
	''' later than CreatedOn or refreshes it when other properties change.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
	Public Overridable Property LastModifiedOn() As System.Nullable(Of Date) 
   			Get
				Return _LastModifiedOn
			End Get
			Set (ByVal value As System.Nullable(Of Date))
				_LastModifiedOn = Value
			End Set							
		End Property
		Private _LastModifiedOn As System.Nullable(Of Date)


	''' <summary>
	''' BagNo is held as text with a 10-character column limit, so values such as "007" keep their
	''' leading zeros. Longer strings are not cut here.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="BagNo", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
	Public Overridable Property BagNo() As String 
   			Get
				Return _BagNo
			End Get
			Set (ByVal value As String)
				_BagNo = Value
			End Set							
		End Property
		Private _BagNo As String


	''' <summary>
	''' BallionType is a nullable int. No list of allowed values is defined in this class, so any
	''' Integer, or Nothing, is accepted.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BallionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
	Public Overridable Property BallionType() As System.Nullable(Of Integer) 
   			Get
				Return _BallionType
			End Get
			Set (ByVal value As System.Nullable(Of Integer))
				_BallionType = Value
			End Set							
		End Property
		Private _BallionType As System.Nullable(Of Integer)


	''' <summary>
	''' ValuarInfo is free text in a nullable varchar(200) column. Its length is not checked on
	''' assignment.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="ValuarInfo", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
	Public Overridable Property ValuarInfo() As String 
   			Get
				Return _ValuarInfo
			End Get
			Set (ByVal value As String)
				_ValuarInfo = Value
			End Set							
		End Property
		Private _ValuarInfo As String


	''' <summary>
	''' Remarks is an optional varchar(200) column with the same unchecked-length rule as
	''' ValuarInfo.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
	Public Overridable Property Remarks() As String 
   			Get
				Return _Remarks
			End Get
			Set (ByVal value As String)
				_Remarks = Value
			End Set							
		End Property
		Private _Remarks As String


#End Region

#Region "Constructors"

	''' ----------------------------------------------------------------------------
	''' <summary>
	'''    Constructor for the c_GoldDetails entity class
	''' </summary>
	''' ----------------------------------------------------------------------------
	Public Sub New()	
	End Sub
	''' <summary>
	''' The parameters follow the same order as the property declarations. A caller must pass every
	''' one of the fifteen positionally or by name, using Nothing for unknown values. For a new row,
	''' golddetailsid is normally Nothing, because the identity column supplies it.
	''' </summary>
	Public Sub New( _
		ByVal golddetailsid as System.Nullable(Of Integer), _     
		ByVal accountid as System.Nullable(Of Integer), _     
		ByVal ornamentdetails as String, _     
		ByVal grossweight as System.Nullable(Of Decimal), _     
		ByVal netweight as System.Nullable(Of Decimal), _     
		ByVal carratte as System.Nullable(Of Decimal), _     
		ByVal valuebybank as System.Nullable(Of Decimal), _     
		ByVal createdby as System.Nullable(Of Integer), _     
		ByVal createdon as System.Nullable(Of Date), _     
		ByVal lastmodifiedby as System.Nullable(Of Integer), _     
		ByVal lastmodifiedon as System.Nullable(Of Date), _     
		ByVal bagno as String, _     
		ByVal balliontype as System.Nullable(Of Integer), _     
		ByVal valuarinfo as String, _     
		ByVal remarks as String _     
	)
		' The base constructor must be the first statement in VB, so AdEntity's own setup finishes
		' before any field of this row is filled.
		MyBase.New()	
		' Each assignment targets the private field rather than the property. Overrides of the
		' Overridable setters in a derived type therefore do not run during construction.
		Me._GoldDetailsId = golddetailsid
		Me._AccountId = accountid
		Me._OrnamentDetails = ornamentdetails
		Me._GrossWeight = grossweight
		Me._NetWeight = netweight
		Me._Carratte = carratte
		Me._ValueByBank = valuebybank
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._BagNo = bagno
		Me._BallionType = balliontype
		Me._ValuarInfo = valuarinfo
		' After this last assignment, every field holds exactly the value passed in, including
		' Nothing for non-null columns.
		Me._Remarks = remarks
	End Sub

#End Region



End Class
End Namespace
