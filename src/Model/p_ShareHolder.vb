' Holds one shareholder record tied to an applicant, as ten fields exposed through overridable
' properties. Each property carries an AdDbColumnInfo attribute that records the matching column's
' name, type, size, nullability and key or foreign-key link, so code that reads these attributes
' can pair each property with its column. Values arrive either through the ten-argument
' constructor or through the property setters. Neither path validates, converts or cross-checks
' anything, so whatever the caller supplies is stored exactly as given.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Namespace Model
	Public Class p_ShareHolder
		#Region "Fields"
		''' <summary>
		''' Each numeric and date field starts as a Nullable with no value, so HasValue is False
		''' until something assigns it. The string fields start as Nothing.
		''' </summary>
		Private _ShareHolderId As New Nullable(Of Int32)
		Private _ApplicantId As New Nullable(Of Int32)
		Private _Name As String
		Private _ShareValue As New Nullable(Of Int32)
		Private _PercentShare As New Nullable(Of Int32)
		Private _Remarks As String
		Private _CreatedBy As New Nullable(Of Int32)
		Private _CreatedOn As New Nullable(Of DateTime)
		Private _LastModifiedBy As New Nullable(Of Int32)
		Private _LastModifiedOn As New Nullable(Of DateTime)
		#End Region
		''' <summary>
		''' Leaves every field in its initial empty state, so an object built this way reports null
		''' for all ten properties until they are set.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Arguments are copied to the fields by position. Six of them are Nullable(Of Int32), so
		''' passing sharevalue and percentshare in swapped order, for example, still compiles and
		''' silently stores each value in the other field.
		''' </summary>
		Public Sub New(shareholderid As Nullable(Of Int32) , applicantid As Nullable(Of Int32) , name As String , sharevalue As Nullable(Of Int32) , percentshare As Nullable(Of Int32) , remarks As String , createdby As Nullable(Of Int32) , createdon As Nullable(Of DateTime) , lastmodifiedby As Nullable(Of Int32) , lastmodifiedon As Nullable(Of DateTime) )
			_ShareHolderId = shareholderid
			_ApplicantId = applicantid
			_Name = name
			_ShareValue = sharevalue
			_PercentShare = percentshare
			_Remarks = remarks
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
		#Region "Public Properties"

		''' <summary>
		''' The attribute marks this column as identity, auto-increment, primary key and read-only.
		''' The property still has a public setter that stores any value, and nothing in this class
		''' enforces the read-only flag.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ShareHolderId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ShareHolderId() As Nullable(Of Int32)
			Get
				' Nullable(Of Int32) is a value type, so the caller receives a copy. Changing the
				' returned value does not touch the stored field.
				Dim getVal As Nullable(Of Int32) = _ShareHolderId
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _ShareHolderId = value
			End Set
		End Property
		''' <summary>
		''' The attribute records this column as not allowing nulls and as a foreign key to
		''' ApplicantId in p_Applicant. The property type is still Nullable, so an object with no
		''' applicant can exist in memory without any error here.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ApplicantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ApplicantId", FkTableName:="p_Applicant", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ApplicantId() As Nullable(Of Int32)
			Get
				Dim getVal As Nullable(Of Int32) = _ApplicantId
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _ApplicantId = value
			End Set
		End Property
		''' <summary>
		''' The column is described as varchar of size 255 and nullable. The setter neither trims
		''' nor checks length, so a 300-character name is kept whole in this object.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Name() As String
			Get
				Dim getVal As String = _Name
				Return getVal
			End Get
			Set(value As String)
            _Name = value
			End Set
		End Property
		''' <summary>
		''' Stored as a whole-number Int32. Nothing in this class links ShareValue to PercentShare
		''' or checks either against the other.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ShareValue", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ShareValue() As Nullable(Of Int32)
			Get
				Dim getVal As Nullable(Of Int32) = _ShareValue
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _ShareValue = value
			End Set
		End Property
		''' <summary>
		''' As an Int32, this field can hold only whole numbers, and no range check is made. A value
		''' of 150 or -5 is stored unchanged.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PercentShare", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property PercentShare() As Nullable(Of Int32)
			Get
				Dim getVal As Nullable(Of Int32) = _PercentShare
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _PercentShare = value
			End Set
		End Property
		<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Remarks() As String
			Get
				Dim getVal As String = _Remarks
				Return getVal
			End Get
			Set(value As String)
            _Remarks = value
			End Set
		End Property
		''' <summary>
		''' CreatedBy and LastModifiedBy are described as plain nullable int columns. Unlike
		''' ApplicantId, neither carries a foreign-key flag in its attribute.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Dim getVal As Nullable(Of Int32) = _CreatedBy
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' This is the only attribute in the class with HasDefaultValue set to True. The property
		''' itself still starts as null, and this class never applies the recorded DefaultValue to
		''' the field.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Dim getVal As Nullable(Of DateTime) = _CreatedOn
				Return getVal
			End Get
			Set(value As Nullable(Of DateTime))
                _CreatedOn = value
			End Set
		End Property
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Dim getVal As Nullable(Of Int32) = _LastModifiedBy
				Return getVal
			End Get
			Set(value As Nullable(Of Int32))
                _LastModifiedBy = value
			End Set
		End Property
        ''' <summary>
        ''' The attribute describes the same datetime column shape as CreatedOn, with precision 23
        ''' and scale 3, but without a default value flag. No code in this class stamps either date
        ''' when other fields change.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Dim getVal As Nullable(Of DateTime) = _LastModifiedOn
				Return getVal
			End Get
			Set(value As Nullable(Of DateTime))
                ' The setter assigns the value directly, with no change tracking. Setting a
                ' property does not update LastModifiedBy or LastModifiedOn on its own.
                _LastModifiedOn = value
			End Set
        End Property
#End Region
    End Class
End Namespace
