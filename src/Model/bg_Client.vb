' Holds the values of one client record as a plain in-memory object derived from AdEntity, with
' one nullable backing field for each mapped column. Each public property pairs its field with an
' AdDbColumnInfoAttribute that describes the column it maps to: name, database type, size,
' nullability, and key or foreign-key links. Nothing in this class reads those attributes itself.
' An instance can be filled either through the parameterless constructor and then the setters, or
' all at once through the full constructor. No call order is required, and neither path checks
' values against the attribute metadata.
Imports System
Imports System.Data
Imports Pelravia.Bank.Model


Namespace Model

''' <summary>
''' Entity for one client row. Every property is Overridable, so a derived type can change how a
''' value is read or stored without touching the column metadata on the base property.
''' </summary>
Public Class bg_Client
	Inherits AdEntity


#Region "Constructors"

	''' <summary>
	''' Constructor
	''' </summary>
	Public Sub New()
		' The base constructor is the only work done here. Every field keeps its default of
		' Nothing, so each nullable property reports HasValue False and each string is Nothing
		' until set.
		MyBase.New()
	End Sub


	''' <summary>
	''' Constructor
	''' </summary>
	Public Sub New ( _
		ByVal bgclientid As System.Nullable(Of Integer), _
		ByVal accountid As System.Nullable(Of Integer), _
		ByVal name As String, _
		ByVal address As String, _
		ByVal limitsanctioned As System.Nullable(Of Decimal), _
		ByVal sanctiondate As System.Nullable(Of DateTime), _
		ByVal expirydate As System.Nullable(Of DateTime), _
		ByVal isactive As System.Nullable(Of Boolean), _
		ByVal scrollid As System.Nullable(Of Integer), _
		ByVal createdby As System.Nullable(Of Integer), _
		ByVal createdon As System.Nullable(Of DateTime), _
		ByVal lastmodifiedby As System.Nullable(Of Integer), _
		ByVal lastmodifiedon As System.Nullable(Of DateTime))
		' The base is initialised before any field is assigned, so the values below are written
		' onto a fully constructed AdEntity.
		MyBase.New()
		' Arguments are stored exactly as given, Nothing included. Passing Nothing for bgclientid
		' leaves the key unset, which fits a column whose metadata marks it as an identity whose
		' value the database assigns.
		Me._BGClientId = bgclientid
		Me._AccountId = accountid
		' Strings are kept without trimming or a length check. A 250-character name is stored as
		' is here, even though the attribute declares a column size of 200.
		Me._Name = name
		Me._Address = address
		' The decimal is stored at full precision with no rounding. The attribute maps it to the
		' money type, which has a fixed scale, so precision beyond that scale is not enforced by
		' this class.
		Me._LimitSanctioned = limitsanctioned
		Me._SanctionDate = sanctiondate
		Me._ExpiryDate = expirydate
		Me._IsActive = isactive
		Me._ScrollId = scrollid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

#End Region

 
#Region "Public Properties"
	
    ''' <summary>
    ''' BGClientId is marked as primary key, identity, auto-increment and read-only, but the
    ''' property still has a public setter that writes whatever it is given.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Int32, _
	ColumnDescription:=Nothing, _
	ColumnName:="BGClientId", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=True, _
	IsAutoIncrement:=True, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=True, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=True, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int" _
	)> _
    Public Overridable Property BGClientId As System.Nullable(Of Integer)
        Get
            Return _BGClientId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The setter, like every other setter in this class, assigns straight to the backing
            ' field, with no change tracking, event or validation.
            _BGClientId = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here means the record has no key yet; the constructor and setter are the only places
    ''' it changes.
    ''' </summary>
    Private _BGClientId As System.Nullable(Of Integer)

    ''' <summary>
    ''' AccountId is declared as a foreign key to the AccountId column of b_Account, and AllowDbNull
    ''' is True, so Nothing is an acceptable value for this link.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Int32, _
	ColumnDescription:=Nothing, _
	ColumnName:="AccountId", _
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
	IsForeignKey:=True, _
	FkColumnName:="AccountId", _
	FkTableName:="b_Account", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int" _
	)> _
    Public Overridable Property AccountId As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property
    Private _AccountId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Name is declared as not nullable, yet the property type is String and accepts Nothing. Any
    ''' required-value rule must come from code that reads the metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.String, _
	ColumnDescription:=Nothing, _
	ColumnName:="Name", _
	ColumnOrdinal:=0, _
	ColumnSize:=200, _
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
	CoreDbType:="varchar" _
	)> _
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String

    ''' <summary>
    ''' Address is one of the columns whose metadata allows null, so leaving it Nothing agrees with
    ''' the declared mapping.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.String, _
	ColumnDescription:=Nothing, _
	ColumnName:="Address", _
	ColumnOrdinal:=0, _
	ColumnSize:=200, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=True, _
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
	CoreDbType:="varchar" _
	)> _
    Public Overridable Property Address As String
        Get
            Return _Address
        End Get
        Set(ByVal value As String)
            _Address = value
        End Set
    End Property
    Private _Address As String

    ''' <summary>
    ''' Using Nullable(Of Decimal) separates an unset limit (Nothing) from a sanctioned limit of
    ''' zero (0D). That difference is lost if a caller reads the property with GetValueOrDefault.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Decimal, _
	ColumnDescription:=Nothing, _
	ColumnName:="LimitSanctioned", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Decimal), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=19, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
	CoreDbType:="money" _
	)> _
    Public Overridable Property LimitSanctioned As System.Nullable(Of Decimal)
        Get
            Return _LimitSanctioned
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _LimitSanctioned = value
        End Set
    End Property
    Private _LimitSanctioned As System.Nullable(Of Decimal)

    ''' <summary>
    ''' SanctionDate maps to SqlDateTime, whose range is narrower than DateTime. A value such as
    ''' DateTime.MinValue fits this property but not the mapped database type.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.DateTime, _
	ColumnDescription:=Nothing, _
	ColumnName:="SanctionDate", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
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
	CoreDbType:="datetime" _
	)> _
    Public Overridable Property SanctionDate As System.Nullable(Of DateTime)
        Get
            Return _SanctionDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _SanctionDate = value
        End Set
    End Property
    Private _SanctionDate As System.Nullable(Of DateTime)

    ''' <summary>
    ''' No check ties ExpiryDate to SanctionDate. An expiry set earlier than the sanction date is
    ''' stored unchanged, so any ordering rule must be enforced by callers.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.DateTime, _
	ColumnDescription:=Nothing, _
	ColumnName:="ExpiryDate", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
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
	CoreDbType:="datetime" _
	)> _
    Public Overridable Property ExpiryDate As System.Nullable(Of DateTime)
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _ExpiryDate = value
        End Set
    End Property
    Private _ExpiryDate As System.Nullable(Of DateTime)

    ''' <summary>
    ''' The Nullable(Of Boolean) gives three states: True, False and Nothing for not yet known. The
    ''' column is declared as a non-nullable bit, so only True and False match the metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Boolean, _
	ColumnDescription:=Nothing, _
	ColumnName:="IsActive", _
	ColumnOrdinal:=0, _
	ColumnSize:=1, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Boolean), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=False, _
	FkColumnName:=Nothing, _
	FkTableName:=Nothing, _
	NumericPrecision:=255, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
	CoreDbType:="bit" _
	)> _
    Public Overridable Property IsActive As System.Nullable(Of Boolean)
        Get
            Return _IsActive
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _IsActive = value
        End Set
    End Property
    Private _IsActive As System.Nullable(Of Boolean)

    ''' <summary>
    ''' ScrollId is declared as a non-nullable foreign key to the ScrollId column of x_Scroll.
    ''' Unlike AccountId, leaving it Nothing conflicts with the declared mapping.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Int32, _
	ColumnDescription:=Nothing, _
	ColumnName:="ScrollId", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Integer), _
	IsPrimaryKey:=False, _
	HasDefaultValue:=False, _
	DefaultValue:=Nothing, _
	IsReadOnly:=False, _
	IsForeignKey:=True, _
	FkColumnName:="ScrollId", _
	FkTableName:="x_Scroll", _
	NumericPrecision:=10, _
	NumericScale:=255, _
	ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
	CoreDbType:="int" _
	)> _
    Public Overridable Property ScrollId As System.Nullable(Of Integer)
        Get
            Return _ScrollId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ScrollId = value
        End Set
    End Property
    Private _ScrollId As System.Nullable(Of Integer)

    ''' <summary>
    ''' The creator id is a plain integer with no foreign-key metadata, so this class does not link
    ''' it to any table.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Int32, _
	ColumnDescription:=Nothing, _
	ColumnName:="CreatedBy", _
	ColumnOrdinal:=0, _
	ColumnSize:=4, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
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
	CoreDbType:="int" _
	)> _
    Public Overridable Property CreatedBy As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    Private _CreatedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' CreatedOn is stored exactly as supplied. This class never stamps it with the current time,
    ''' so callers must set it for the non-nullable column.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.DateTime, _
	ColumnDescription:=Nothing, _
	ColumnName:="CreatedOn", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=False, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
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
	CoreDbType:="datetime" _
	)> _
    Public Overridable Property CreatedOn As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' LastModifiedBy allows null in its metadata, so Nothing here can mean the record has not been
    ''' modified since creation.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.Int32, _
	ColumnDescription:=Nothing, _
	ColumnName:="LastModifiedBy", _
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
	CoreDbType:="int" _
	)> _
    Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' LastModifiedOn is nullable like LastModifiedBy. Nothing keeps the two audit fields aligned
    ''' for a record that has never been edited, though the class does not require them to be set
    ''' together.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
	DbType:=DbType.DateTime, _
	ColumnDescription:=Nothing, _
	ColumnName:="LastModifiedOn", _
	ColumnOrdinal:=0, _
	ColumnSize:=8, _
	IsUnique:=False, _
	IsKey:=False, _
	AllowDbNull:=True, _
	IsIdentity:=False, _
	IsAutoIncrement:=False, _
	DataTypeName:=Nothing, _
	DataType:=GetType(Date), _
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
	CoreDbType:="datetime" _
	)> _
    Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' This is the last backing field. Like the others, it is private and reachable only through
    ''' its property or the full constructor.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of DateTime)
 
#End Region

  
End Class

End Namespace
