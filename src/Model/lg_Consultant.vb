' Holds one consultant record as an AdEntity: an identity key, a person name, a firm name, a link
' to an address by id, free-text remarks, an active flag, and four audit values. Each value sits
' in a private nullable field that a matching property reads and writes directly. Each property
' carries an AdDbColumnInfo attribute describing its column. The object is either built empty and
' filled through setters, or filled by the ten-argument constructor. Some columns are flagged as
' not nullable, but no member here validates input, and no call order is needed.
Imports Pelravia.Bank.Model
Imports Pelravia.Components.AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Every property is Overridable. The class keeps no state besides its ten fields, and no
	''' property reads or changes another.
	''' </summary>
	Public Class lg_Consultant
		Inherits AdEntity


		'consultantid 
		'name 
		'firmname 
		'addressid 
		'remarks 
		'isactive 
		'createdby 
		'createdon 
		'lastmodifiedby 
		'lastmodifiedin 

#Region "Private Members"
		''' <summary>
		''' Starts as Nothing. On a new object it has no value until the caller or the constructor
		''' assigns one.
		''' </summary>
		Private _ConsultantId As System.Nullable(Of Int32) = Nothing
		Private _Name As String = Nothing
		Private _FirmName As String = Nothing
		''' <summary>
		''' Holds only the numeric id of an address, not the address itself. The attribute does not
		''' flag it as a foreign key, and nothing here loads or checks the referenced address.
		''' </summary>
		Private _AddressId As System.Nullable(Of Int32) = Nothing
		Private _Remarks As String = Nothing
		''' <summary>
		''' Tri-state: it can be True, False or empty. A new object starts empty, not False, so code
		''' testing it must handle a missing value.
		''' </summary>
		Private _IsActive As System.Nullable(Of Boolean) = Nothing
		Private _CreatedBy As System.Nullable(Of Int32) = Nothing
		Private _CreatedOn As System.Nullable(Of DateTime) = Nothing
		Private _LastModifiedBy As System.Nullable(Of Int32) = Nothing
		''' <summary>
		''' The audit time of the last change is named LastModifiedIn throughout this class, in the
		''' field, the constructor parameter, the property and the column name. Any mapping by
		''' column name has to use that spelling.
		''' </summary>
		Private _LastModifiedIn As System.Nullable(Of DateTime) = Nothing
#End Region

#Region "Constructors"
		''' <summary>
		''' Leaves all ten fields at Nothing, including Name, AddressId and IsActive, which the
		''' attributes mark as not nullable.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Assigns each argument to its field in declaration order, with no validation. Name,
		''' firmname and remarks are all Strings, and consultantid and addressid are both Int32, so
		''' swapping arguments of the same type compiles and goes unnoticed.
		''' </summary>
		Public Sub New(ByVal consultantid As System.Nullable(Of Int32), ByVal name As String, ByVal firmname As String, ByVal addressid As System.Nullable(Of Int32), ByVal remarks As String, ByVal isactive As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedin As System.Nullable(Of DateTime))
			MyBase.New()
			Me._ConsultantId = consultantid
			Me._Name = name
			Me._FirmName = firmname
			Me._AddressId = addressid
			Me._Remarks = remarks
			Me._IsActive = isactive
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedIn = lastmodifiedin

		End Sub


#End Region


#Region "Public Properties"
		''' <summary>
		''' The attribute marks this as primary key, identity, auto-increment, read-only and not
		''' nullable. The public setter still accepts any value or Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ConsultantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ConsultantId() As System.Nullable(Of Int32)
			Get
				Return _ConsultantId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_ConsultantId = value
			End Set
		End Property 'ConsultantId

		''' <summary>
		''' The attribute declares the column as not nullable with size 200. The setter enforces
		''' neither rule, so Nothing or a 300-character string is stored as is.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Name() As String
			Get
				Return _Name
			End Get
			Set(ByVal value As String)
				_Name = value
			End Set
		End Property 'Name

		''' <summary>
		''' Marked nullable in its attribute, so an empty value here is consistent with the declared
		''' metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="FirmName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property FirmName() As String
			Get
				Return _FirmName
			End Get
			Set(ByVal value As String)
				_FirmName = value
			End Set
		End Property 'FirmName

		''' <summary>
		''' Declared not nullable and not a key. The property type still allows Nothing, and the
		''' setter stores it without complaint.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AddressId() As System.Nullable(Of Int32)
			Get
				Return _AddressId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_AddressId = value
			End Set
		End Property 'AddressId

		''' <summary>
		''' Declared nullable, with the same size of 200 as Name and FirmName. The setter does not
		''' check length.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get
			Set(ByVal value As String)
				_Remarks = value
			End Set
		End Property 'Remarks

		''' <summary>
		''' The attribute maps this to a bit column that is not nullable. A new object still holds
		''' no value here until one is set.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property IsActive() As System.Nullable(Of Boolean)
			Get
				Return _IsActive
			End Get
			Set(ByVal value As System.Nullable(Of Boolean))
				_IsActive = value
			End Set
		End Property 'IsActive

		''' <summary>
		''' The audit columns below are all declared nullable. They are filled only when a caller or
		''' the constructor sets them.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_CreatedBy = value
			End Set
		End Property 'CreatedBy

		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property 'CreatedOn

		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_LastModifiedBy = value
			End Set
		End Property 'LastModifiedBy

		''' <summary>
		''' The column name in the attribute is LastModifiedIn. It must stay identical to the
		''' spelling the record uses, or the mapping described by the attribute will name a
		''' different column.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedIn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedIn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedIn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedIn = value
			End Set
		End Property 'LastModifiedIn
#End Region

	End Class 'lg_Consultant

End Namespace
