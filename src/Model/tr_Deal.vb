' Holds one row of the deal table in memory as an AdEntity subclass. It has seventeen nullable
' backing fields, two constructors that either leave them all empty or fill them all at once, and
' one property per field. Each property carries an AdDbColumnInfoAttribute that describes its
' column: name, DbType, key and identity flags, nullability, foreign key, precision and provider
' type. Code that reads attributes by reflection can use that metadata. The getters and setters
' only read and write their backing field, so nothing here checks a value against that metadata or
' against another field.
Imports System
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports AdDataAccess

Namespace Model
	
	''' <summary>
	''' Both constructors run the AdEntity constructor first. Apart from whatever AdEntity holds,
	''' all state lives in the private fields below, one field per property.
	''' </summary>
	Public Class tr_Deal
		Inherits AdEntity

		#Region "Local variables representing column values"
		
		''' <summary>
		''' Every field is Nullable, so HasValue False stands for a column with no value. A new
		''' instance made with the parameterless constructor starts with every field in that state.
		''' _DealId backs the column that the metadata marks as identity, auto-increment and primary
		''' key.
		''' </summary>
		Private _DealId As Nullable(Of Integer)
		Private _ProductId As Nullable(Of Integer)
		''' <summary>
		''' Unlike _ProductId and _DealTypeId, the metadata for this column names no foreign key
		''' table. Only the column type ties it to anything.
		''' </summary>
		Private _CustomerId As Nullable(Of Integer)
		Private _DealTypeId As Nullable(Of Integer)
		''' <summary>
		''' Stored as a plain integer with no foreign key in its metadata. Nothing here limits which
		''' integer values are accepted.
		''' </summary>
		Private _TransType As Nullable(Of Integer)
		''' <summary>
		''' The date fields map to datetime columns with SqlDateTime as the provider type.
		''' SqlDateTime covers a narrower range than Date, so a value such as Date.MinValue can be
		''' held here but not by that type.
		''' </summary>
		Private _DealDate As Nullable(Of Date)
		Private _ValueDate As Nullable(Of Date)
		''' <summary>
		''' The user-like integer fields (EnteredBy, PassedBy, RealisedBy, RealisePassedBy) are
		''' independent. Setting one does not fill or clear any other, including the matching
		''' PassedOn or RealisePassedOn date.
		''' </summary>
		Private _EnteredBy As Nullable(Of Integer)
		Private _PassedBy As Nullable(Of Integer)
		Private _PassedOn As Nullable(Of Date)
		Private _RealisedBy As Nullable(Of Integer)
		Private _RealisePassedBy As Nullable(Of Integer)
		Private _RealisePassedOn As Nullable(Of Date)
		''' <summary>
		''' These four audit fields are ordinary fields. No member of this class stamps them, and
		''' LastModifiedOn does not change when another property is set.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of Date)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of Date)

		#End Region
	
		#Region "Constructors"

		''' <summary>
		''' Initializes a new instance of the <see cref="tr_Deal"/> class.
		''' </summary>
		Public Sub New()
			' Leaves every field without a value. The columns whose metadata says AllowDbNull
			' false are DealId, ProductId, CustomerId and DealDate, and they stay empty until
			' their properties are assigned.
			MyBase.New
		End Sub 
	
		''' <summary>
		''' Initializes a new instance of the <see cref="tr_Deal"/> class.
		''' </summary>
		Public Sub New(ByVal dealid As Nullable(Of Integer), ByVal productid As Nullable(Of Integer), ByVal customerid As Nullable(Of Integer), ByVal dealtypeid As Nullable(Of Integer), ByVal transtype As Nullable(Of Integer), ByVal dealdate As Nullable(Of Date), ByVal valuedate As Nullable(Of Date), ByVal enteredby As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal passedon As Nullable(Of Date), ByVal realisedby As Nullable(Of Integer), ByVal realisepassedby As Nullable(Of Integer), ByVal realisepassedon As Nullable(Of Date), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
			' Parameters follow the field order exactly, and many share a type. Swapping two
			' Integer? arguments, such as enteredby and passedby, still compiles and quietly
			' stores each value in the other's field.
			MyBase.New
			' The constructor writes the fields directly instead of going through the Overridable
			' properties. A derived class that overrides a setter therefore does not see the
			' values passed here.
			Me._DealId = dealid
			Me._ProductId = productid
			Me._CustomerId = customerid
			Me._DealTypeId = dealtypeid
			Me._TransType = transtype
			Me._DealDate = dealdate
			Me._ValueDate = valuedate
			Me._EnteredBy = enteredby
			Me._PassedBy = passedby
			Me._PassedOn = passedon
			Me._RealisedBy = realisedby
			Me._RealisePassedBy = realisepassedby
			Me._RealisePassedOn = realisepassedon
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

		#End Region
		
		#Region "Source Table Properties"

		''' <summary>
		''' 	Gets or sets the DealId.
		''' </summary>
		''' <value>The DealId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property DealId() As Nullable(Of Integer)
			Get 
				' Returns Nothing until a value is assigned. The attribute above marks this column
				' as the primary key, identity, auto-increment and read-only, with AllowDbNull
				' false.
				Return Me._DealId
			End Get
			Set
				' Accepts any value, including Nothing. The read-only and identity flags in the
				' attribute are metadata only and do not stop this assignment.
				Me._DealId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the ProductId.
		''' </summary>
		''' <value>The ProductId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="ProductId", FkTableName:="tr_Product", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ProductId() As Nullable(Of Integer)
			Get 
				' The metadata marks this as a non-null foreign key to ProductId in tr_Product.
				' The getter returns whatever was last stored, checked against neither.
				Return Me._ProductId
			End Get
			Set
				' No lookup happens here, so an id with no matching tr_Product row is stored the
				' same as a valid one.
				Me._ProductId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the CustomerId.
		''' </summary>
		''' <value>The CustomerId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CustomerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CustomerId() As Nullable(Of Integer)
			Get 
				' The metadata marks this column as AllowDbNull false, but the field can still
				' hold Nothing until it is set.
				Return Me._CustomerId
			End Get
			Set
				Me._CustomerId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the DealTypeId.
		''' </summary>
		''' <value>The DealTypeId.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DealTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="DealTypeId", FkTableName:="tr_DealType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property DealTypeId() As Nullable(Of Integer)
			Get 
				' Metadata describes a foreign key to DealTypeId in tr_DealType that allows nulls.
				' Nothing is therefore a legal column value for this property as well as the
				' initial state.
				Return Me._DealTypeId
			End Get
			Set
				' Assigning Nothing clears the deal type; assigning an id does not verify it
				' against tr_DealType.
				Me._DealTypeId = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the TransType.
		''' </summary>
		''' <value>The TransType.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property TransType() As Nullable(Of Integer)
			Get 
				' Returns the raw integer with no mapping to names. Callers comparing it must
				' handle Nothing, because an Integer? compared with = to Nothing yields Nothing,
				' not False.
				Return Me._TransType
			End Get
			Set
				Me._TransType = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the DealDate.
		''' </summary>
		''' <value>The DealDate.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="DealDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property DealDate() As Nullable(Of Date)
			Get 
				' DealDate is non-null in the metadata while ValueDate below allows nulls. No code
				' here orders the two dates or requires one to follow the other.
				Return Me._DealDate
			End Get
			Set
				' Stores the full Date including its time part. A datetime column keeps only
				' millisecond-level precision, so finer ticks set here are not represented there.
				Me._DealDate = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the ValueDate.
		''' </summary>
		''' <value>The ValueDate.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="ValueDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property ValueDate() As Nullable(Of Date)
			Get 
				' May legitimately stay Nothing, because the metadata marks this column as
				' AllowDbNull true.
				Return Me._ValueDate
			End Get
			Set
				Me._ValueDate = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the EnteredBy.
		''' </summary>
		''' <value>The EnteredBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property EnteredBy() As Nullable(Of Integer)
			Get 
				' Returns whatever integer was stored. The metadata gives this column no foreign
				' key, so nothing links it to a user table here.
				Return Me._EnteredBy
			End Get
			Set
				Me._EnteredBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the PassedBy.
		''' </summary>
		''' <value>The PassedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property PassedBy() As Nullable(Of Integer)
			Get 
				' PassedBy and PassedOn are separate properties. Setting one leaves the other as
				' it was, so a row can hold either without the other.
				Return Me._PassedBy
			End Get
			Set
				Me._PassedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the PassedOn.
		''' </summary>
		''' <value>The PassedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property PassedOn() As Nullable(Of Date)
			Get 
				' Returns Nothing until assigned. No member fills it when PassedBy is set.
				Return Me._PassedOn
			End Get
			Set
				Me._PassedOn = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the RealisedBy.
		''' </summary>
		''' <value>The RealisedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RealisedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property RealisedBy() As Nullable(Of Integer)
			Get 
				' RealisedBy is separate from EnteredBy and PassedBy. The class compares none of
				' them, so the same id may appear in all three.
				Return Me._RealisedBy
			End Get
			Set
				Me._RealisedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the RealisePassedBy.
		''' </summary>
		''' <value>The RealisePassedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="RealisePassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property RealisePassedBy() As Nullable(Of Integer)
			Get 
				' Pairs by name with RealisePassedOn, but as with PassedBy, the two are stored
				' independently.
				Return Me._RealisePassedBy
			End Get
			Set
				Me._RealisePassedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the RealisePassedOn.
		''' </summary>
		''' <value>The RealisePassedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="RealisePassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property RealisePassedOn() As Nullable(Of Date)
			Get 
				' Nullable datetime, like PassedOn. It stays Nothing until a caller sets it.
				Return Me._RealisePassedOn
			End Get
			Set
				Me._RealisePassedOn = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the CreatedBy.
		''' </summary>
		''' <value>The CreatedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get 
				' Returns the value as given to the constructor or setter. This class never fills
				' it on its own.
				Return Me._CreatedBy
			End Get
			Set
				Me._CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the CreatedOn.
		''' </summary>
		''' <value>The CreatedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As Nullable(Of Date)
			Get 
				' Holds whatever Date was assigned. No local or UTC conversion is applied here.
				Return Me._CreatedOn
			End Get
			Set
				Me._CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the LastModifiedBy.
		''' </summary>
		''' <value>The LastModifiedBy.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get 
				' Not refreshed by other setters. It reflects only the last value written to it
				' directly.
				Return Me._LastModifiedBy
			End Get
			Set
				Me._LastModifiedBy = value
			End Set
		End Property

		''' <summary>
		''' 	Gets or sets the LastModifiedOn.
		''' </summary>
		''' <value>The LastModifiedOn.</value>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false,  _
			HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As Nullable(Of Date)
			Get 
				' Keeps its old value when other properties change. Any update stamp has to be
				' written explicitly through this property or the constructor.
				Return Me._LastModifiedOn
			End Get
			Set
				Me._LastModifiedOn = value
			End Set
		End Property

		#End Region
		
	End Class

End Namespace
