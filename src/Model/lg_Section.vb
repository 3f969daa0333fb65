' Holds one section record as an AdEntity: an identity key, a section name, a description, an
' active flag, and four audit values for creation and last change. Each value sits in a private
' nullable field that its property reads and writes directly, and each property carries an
' AdDbColumnInfo attribute with column name, type, size and nullability. The object is built empty
' and filled through the setters, or filled by the eight-argument constructor. No property
' validates its value, and no call order is required.
Imports Pelravia.Bank.Model
Imports Pelravia.Components.AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Carries no logic beyond storing the eight values. All properties are Overridable, so a
	''' subclass can intercept reads or writes of any column.
	''' </summary>
	Public Class lg_Section
		Inherits AdEntity



#Region "Private Members"
		''' <summary>
		''' Like every field here it starts as Nothing, so a new section has no key until one is
		''' assigned.
		''' </summary>
		Private _SectionId As System.Nullable(Of Int32) = Nothing
		Private _SectionName As String = Nothing
		Private _Description As String = Nothing
		''' <summary>
		''' Tri-state flag: True, False or empty. It starts empty, so code treating an empty value
		''' as inactive must do so explicitly.
		''' </summary>
		Private _IsActive As System.Nullable(Of Boolean) = Nothing
		Private _CreatedBy As System.Nullable(Of Int32) = Nothing
		Private _CreatedOn As System.Nullable(Of DateTime) = Nothing
		Private _LastModifiedBy As System.Nullable(Of Int32) = Nothing
		Private _LastModifiedOn As System.Nullable(Of DateTime) = Nothing
#End Region

#Region "Constructors"
		''' <summary>
		''' Leaves every field at Nothing, including SectionName and IsActive, which the attributes
		''' mark as not nullable.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies each argument to its field unchanged. The two String parameters, sectionname then
		''' description, are easy to swap without a compile error, and the same holds for the Int32
		''' and DateTime audit pairs.
		''' </summary>
		Public Sub New(ByVal sectionid As System.Nullable(Of Int32), ByVal sectionname As String, ByVal description As String, ByVal isactive As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			MyBase.New()
			Me._SectionId = sectionid
			Me._SectionName = sectionname
			Me._Description = description
			Me._IsActive = isactive
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon

		End Sub


#End Region


#Region "Public Properties"
		''' <summary>
		''' The attribute marks this column as primary key, identity, auto-increment and read-only.
		''' The public setter still stores any value given, including Nothing.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SectionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property SectionId() As System.Nullable(Of Int32)
			Get
				Return _SectionId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				_SectionId = value
			End Set
		End Property 'SectionId

		''' <summary>
		''' The attribute sets ColumnSize to 100 and disallows nulls. The setter checks neither, so
		''' an empty, missing or longer name is kept exactly as passed.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="SectionName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property SectionName() As String
			Get
				Return _SectionName
			End Get
			Set(ByVal value As String)
				_SectionName = value
			End Set
		End Property 'SectionName

		''' <summary>
		''' Declared nullable with size 200, twice the size of SectionName. An empty description
		''' fits the declared metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Description() As String
			Get
				Return _Description
			End Get
			Set(ByVal value As String)
				_Description = value
			End Set
		End Property 'Description

		''' <summary>
		''' Maps to a bit column declared not nullable. The property type still admits an empty
		''' value, and nothing here substitutes a default.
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
		''' The four audit columns are all declared nullable and are filled only when a caller sets
		''' them.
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
		''' Stored unchanged as given. No conversion or timestamping happens in this class, so
		''' updating it on each change is up to the caller.
		''' </summary>
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property 'LastModifiedOn
#End Region

	End Class 'lg_Section

End Namespace
