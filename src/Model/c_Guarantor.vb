' Holds one row of the guarantor table as a plain data object with thirteen private fields, each
' exposed through an overridable property whose getter returns the field and whose setter stores
' the given value unchanged. An object gets its values either from the parameterless constructor
' followed by property assignments, or from the full constructor, which takes one argument per
' field in field order. Every property carries an AdDbColumnInfo attribute that records the
' matching database column's name, type, size, nullability, key role and foreign-key target. That
' metadata sits beside the data; nothing in this class reads it or checks values against it.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Common
Imports Pelravia.Bank.Model

Namespace Model


	''' <summary>
	''' Encapsulates the 'b_Guarantor' table
	''' </summary>
	Public Class c_Guarantor

#Region "Variables and Properties"

		''' <summary>
		''' Backs GuarantorId. Its column attribute declares it the primary key and marks it
		''' identity, auto-increment and read-only, so the database is the declared source of the
		''' value. Nothing here only means this object has no key set.
		''' </summary>
		Private _GuarantorId As System.Nullable(Of Integer)

		''' <summary>
		''' Backs AccountId, declared as a not-null foreign key to AccountId in b_Account. The
		''' Nullable type still lets this field hold Nothing, so this class does not guarantee a
		''' value before the object is used for a row.
		''' </summary>
		Private _AccountId As System.Nullable(Of Integer)

		''' <summary>
		''' Backs GuarantorAccountId, a second link to the same AccountId column of b_Account as
		''' _AccountId, but declared nullable in the database, so Nothing is a legal column value
		''' here.
		''' </summary>
		Private _GuarantorAccountId As System.Nullable(Of Integer)

		''' <summary>
		''' Backs Name, declared as a nullable varchar of size 100. The setter applies no trimming
		''' or length check, so a 150-character string is stored here whole.
		''' </summary>
		Private _Name As String

		''' <summary>
		''' Backs GuaranteeAmount, declared as a not-null money column. Decimal keeps whatever
		''' precision the caller supplies, because this class does no rounding.
		''' </summary>
		Private _GuaranteeAmount As System.Nullable(Of Decimal)

		''' <summary>
		''' Backs SecurityRemarks, a nullable varchar of size 100 with the same pass-through
		''' behaviour as _Name.
		''' </summary>
		Private _SecurityRemarks As String

		''' <summary>
		''' Backs AddressId, declared as a not-null foreign key to AddressId in b_Address.
		''' </summary>
		Private _AddressId As System.Nullable(Of Integer)

		''' <summary>
		''' Backs OccupationCode, a nullable foreign key that points at CodeId in b_Code rather than
		''' at a column with a matching name.
		''' </summary>
		Private _OccupationCode As System.Nullable(Of Integer)

		''' <summary>
		''' Backs OccupationAddressId. Unlike _AddressId, its attribute declares no foreign key, so
		''' no target table is recorded for it.
		''' </summary>
		Private _OccupationAddressId As System.Nullable(Of Integer)

		''' <summary>
		''' Backs CreatedBy. This field and the three audit fields after it are all declared
		''' nullable, and this class never fills any of them itself, so whoever builds the object
		''' must set them.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Integer)

		''' <summary>
		''' Backs CreatedOn, declared as a nullable datetime column.
		''' </summary>
		Private _CreatedOn As System.Nullable(Of DateTime)

		Private _LastModifiedBy As System.Nullable(Of Integer)

		''' <summary>
		''' Backs LastModifiedOn. Like _LastModifiedBy, it changes only through its setter or the
		''' full constructor.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region


#Region "Constructors"

		''' <summary>
		''' Leaves every field at Nothing, so an object built this way reports each column as unset
		''' until its properties are assigned.
		''' </summary>
		Public Sub New()
		End Sub


		''' <summary>
		''' Constructor to initialize all the column values.
		''' </summary>
		Public Sub New(ByVal guarantorid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal guarantoraccountid As System.Nullable(Of Integer), ByVal name As String, ByVal guaranteeamount As System.Nullable(Of Decimal), ByVal securityremarks As String, ByVal addressid As System.Nullable(Of Integer), ByVal occupationcode As System.Nullable(Of Integer), ByVal occupationaddressid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			' Arguments are positional and copied one to one. Several share the type Integer?, so
			' swapping accountid and guarantoraccountid still compiles: a call with (Nothing, 7,
			' 12, ...) stores 7 as AccountId and 12 as GuarantorAccountId.
			_GuarantorId = guarantorid
			_AccountId = accountid
			_GuarantorAccountId = guarantoraccountid
			' Strings are stored as given, including Nothing or an empty string.
			_Name = name
			_GuaranteeAmount = guaranteeamount
			_SecurityRemarks = securityremarks
			_AddressId = addressid
			_OccupationCode = occupationcode
			_OccupationAddressId = occupationaddressid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			' No value is checked against its column attribute, so Nothing is accepted even for
			' columns declared not null.
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region


#Region "Column Properties"

		''' <summary>
		''' The identity and read-only flags here describe the database column only. The property
		''' below still has a public setter, so any caller can overwrite the key in memory.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GuarantorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property GuarantorId() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _GuarantorId
				' The getter returns the stored Nullable as is, so a caller must test HasValue
				' before reading Value, or reading it will throw when the key is unset.
				Return (_GuarantorId)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				' The property is Overridable, so a derived class can replace this plain
				' assignment with its own logic.
				_GuarantorId = value
			End Set
		End Property

		''' <summary>
		''' Declares the AccountId link to b_Account as required and not read-only.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _AccountId
				Return (_AccountId)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_AccountId = value
			End Set
		End Property

		''' <summary>
		''' Shares FkColumnName and FkTableName with AccountId, so both properties describe links to
		''' the same account table.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GuarantorAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property GuarantorAccountId() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _GuarantorAccountId
				Return (_GuarantorAccountId)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_GuarantorAccountId = value
			End Set
		End Property

		''' <summary>
		''' Size 100 here is column metadata only; the getter and setter below do not use it.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Name() As String
			Get
				Dim retval As String = _Name
				Return (_Name)
			End Get
			Set(ByVal value As String)
				_Name = value
			End Set
		End Property

		''' <summary>
		''' The money column type is recorded through SqlMoney as the provider-specific type, while
		''' the property itself uses Decimal.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="GuaranteeAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property GuaranteeAmount() As System.Nullable(Of Decimal)
			Get
				Dim retval As System.Nullable(Of Decimal) = _GuaranteeAmount
				' Returns Nothing when no amount was set, which callers must tell apart from an
				' amount of zero.
				Return (_GuaranteeAmount)
			End Get
			Set(ByVal value As System.Nullable(Of Decimal))
				_GuaranteeAmount = value
			End Set
		End Property

		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="SecurityRemarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property SecurityRemarks() As String
			Get
				Dim retval As String = _SecurityRemarks
				Return (_SecurityRemarks)
			End Get
			Set(ByVal value As String)
				_SecurityRemarks = value
			End Set
		End Property

		''' <summary>
		''' Declares AddressId as a required link to b_Address. Its setter still accepts Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="b_Address", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AddressId() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _AddressId
				Return (_AddressId)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_AddressId = value
			End Set
		End Property

		''' <summary>
		''' Records b_Code and CodeId as the target, so the stored integer is a code row's id rather
		''' than free text.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OccupationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OccupationCode() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _OccupationCode
				Return (_OccupationCode)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_OccupationCode = value
			End Set
		End Property

		''' <summary>
		''' Declared nullable with no foreign-key target, in contrast with the AddressId attribute
		''' above.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OccupationAddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OccupationAddressId() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _OccupationAddressId
				Return (_OccupationAddressId)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_OccupationAddressId = value
			End Set
		End Property

		''' <summary>
		''' The audit properties from here on are declared nullable, not keys and not read-only, so
		''' code that loads or saves rows may leave them unset.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _CreatedBy
				Return (_CreatedBy)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Declared as datetime with NumericPrecision 23 and NumericScale 3, the values the
		''' attribute records for this column type.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Dim retval As System.Nullable(Of DateTime) = _CreatedOn
				Return (_CreatedOn)
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' Holds whatever integer the caller assigns; this class does not link it to any table.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Dim retval As System.Nullable(Of Integer) = _LastModifiedBy
				Return (_LastModifiedBy)
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' Declared as a nullable datetime with the same precision as CreatedOn.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, datatype:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Dim retval As System.Nullable(Of DateTime) = _LastModifiedOn
				Return (_LastModifiedOn)
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Stored without comparison to CreatedOn, so this class does not enforce that a
				' modification time falls after the creation time.
				_LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class
End Namespace
