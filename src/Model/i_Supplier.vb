' Holds one supplier record as a set of independent values, each kept in a private field and
' exposed through an overridable property with no checks or side effects. Every property carries a
' column attribute that records the column name, database type, size, nullability and key flags
' for that value, so code that reads these attributes can map an object to a table row. Objects
' are filled either property by property after the empty constructor, or all at once through the
' ten-argument constructor. No call order is required and no state is shared between instances.
Imports System.ComponentModel
Namespace Model
Public Class i_Supplier
	''' <summary>
	''' The identifier, link and audit fields are Nullable. After the empty constructor they hold
	''' Nothing rather than 0 or DateTime.MinValue, so callers can tell a value that was never set
	''' from a real one.
	''' </summary>
	Private _SupplierId As Nullable(Of Integer)
	''' <summary>
	''' String fields also start as Nothing, not as an empty string, until they are assigned.
	''' </summary>
	Private _SupplierName As String
	Private _ContactPerson As String
	Private _AddressId As Nullable(Of Integer)
	Private _CreatedBy As Nullable(Of Integer)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)
	Private _RegistrationDate As Nullable(Of DateTime)
	Private _SupplierCode As String

	''' <summary>
	''' Leaves every field at its default, so callers must assign the properties they need
	''' afterwards.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' Parameters follow the field declaration order, and each argument is stored exactly as given,
	''' with no trimming, validation or length check. A SupplierName of 150 characters is kept
	''' whole, even though its attribute records a size of 100. Several parameters share a type, for
	''' example createdby and lastmodifiedby, so passing them in the wrong order still compiles.
	''' </summary>
	Public Sub New( _
		ByVal supplierid As Nullable(Of Integer), _
		ByVal suppliername As String, _
		ByVal contactperson As String, _
		ByVal addressid As Nullable(Of Integer), _
		ByVal createdby As Nullable(Of Integer), _
		ByVal createdon As Nullable(Of DateTime), _
		ByVal lastmodifiedby As Nullable(Of Integer), _
		ByVal lastmodifiedon As Nullable(Of DateTime), _
		ByVal registrationdate As Nullable(Of DateTime), _
		ByVal suppliercode As String _
	)
		_SupplierId = supplierid
		_SupplierName = suppliername
		_ContactPerson = contactperson
		_AddressId = addressid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
		_RegistrationDate = registrationdate
		_SupplierCode = suppliercode
	End Sub

''' <summary>
''' The attribute flags this column as the primary key, an auto-incrementing identity, read-only and
''' not nullable. The class itself does not act on those flags: the setter stores any value,
''' including Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="SupplierId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=true,IsAutoIncrement:=true,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=true,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=true,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property SupplierId() As Nullable(Of Integer)
		Get
			Return _SupplierId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			 _SupplierId = value
		End Set
	End Property

''' <summary>
''' The attribute records this as a non-null varchar of size 100. The property still accepts Nothing
''' and strings of any length, so those limits are described here and not enforced.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="SupplierName",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
	Public Overridable Property SupplierName() As String
		Get
			Return _SupplierName
		End Get
		Set(ByVal value As String)
			 _SupplierName = value
		End Set
	End Property

''' <summary>
''' The attribute records this as a nullable varchar of size 50, so Nothing here matches what the
''' column allows.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="ContactPerson",ColumnOrdinal:=0,ColumnSize:=50,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
	Public Overridable Property ContactPerson() As String
		Get
			Return _ContactPerson
		End Get
		Set(ByVal value As String)
			 _ContactPerson = value
		End Set
	End Property

''' <summary>
''' The attribute flags this as a foreign key to the AddressId column of b_Address. Only the integer
''' is held, not the related address, and Nothing means there is no link, which AllowDbNull permits.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AddressId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=true,FkColumnName:="AddressId",FkTableName:="b_Address",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property AddressId() As Nullable(Of Integer)
		Get
			Return _AddressId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			 _AddressId = value
		End Set
	End Property

''' <summary>
''' The attribute records this as a plain nullable int, not flagged as a foreign key. Nothing in the
''' class fills it in automatically.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			 _CreatedBy = value
		End Set
	End Property

''' <summary>
''' Of all the properties, only this one's attribute sets HasDefaultValue to True. The class never
''' applies the recorded DefaultValue, so a new object keeps CreatedOn as Nothing until a caller
''' sets it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=true,DefaultValue:=0,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			 _CreatedOn = value
		End Set
	End Property

''' <summary>
''' This value and LastModifiedOn are separate fields. Setting one never updates the other, so
''' callers must keep the pair consistent themselves.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			 _LastModifiedBy = value
		End Set
	End Property

''' <summary>
''' Like CreatedOn, this is a nullable datetime, but its attribute records no default value.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			 _LastModifiedOn = value
		End Set
	End Property

''' <summary>
''' This field is independent of CreatedOn. Neither property copies or checks against the other, so
''' the two dates may differ or either may be Nothing.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="RegistrationDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
	Public Overridable Property RegistrationDate() As Nullable(Of DateTime)
		Get
			Return _RegistrationDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			 _RegistrationDate = value
		End Set
	End Property

''' <summary>
''' The attribute records IsUnique as false and allows nulls with a size of 50. Two suppliers may
''' therefore carry the same code, or none, as far as this description goes.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="SupplierCode",ColumnOrdinal:=0,ColumnSize:=50,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")> _
	Public Overridable Property SupplierCode() As String
		Get
			Return _SupplierCode
		End Get
		Set(ByVal value As String)
			 _SupplierCode = value
		End Set
	End Property


End Class
End Namespace
