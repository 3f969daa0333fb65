' Holds the data of one overdue letter template: an integer id, a template name, the letter format
' text, and who created and last modified it and when. Values go in through the seven-argument
' constructor, or through the empty constructor followed by property setters. They come out
' through getters that return the backing fields unchanged. Each property carries an attribute
' whose arguments describe a database column: its name, DbType, size, nullability and key or
' identity flags. The class does no validation and derives no values, and its only state is the
' seven fields, so calls can come in any order.
Namespace Model
	'''<summary>
	'''	This object represents the properties and methods of a x_OverdueLetterTemplate.
	'''</summary>
	Public Class x_OverdueLetterTemplate

		''' <summary>
		''' Nullable, so the id can be Nothing, as it is after the parameterless constructor, even
		''' though its attribute marks the column as an identity, auto-increment primary key that
		''' disallows nulls.
		''' </summary>
		Private _OverdueLetterTemplateId As Nullable(Of Integer)
		Private _LetterTemplateName As String
		Private _LetterFormat As String
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

#Region "Constructors"

		''' <summary>
		''' Leaves every field at its default: the nullable fields have no value and both strings
		''' are Nothing, not empty.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		'''	This constructor is used to populate this object with exisiting values.
		''' </summary>
		Public Sub New(overduelettertemplateid As Nullable(Of Integer), lettertemplatename As String, letterformat As String, createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))
			' Copies each argument into its field in parameter order with no checks. A Nothing
			' name, or one longer than the 50 characters its attribute records, is stored as
			' given.
			_OverdueLetterTemplateId = overduelettertemplateid
			_LetterTemplateName = lettertemplatename
			_LetterFormat = letterformat
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region

#Region "Public Properties"

		''' <summary>
		''' Primary key
		'''</summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="Primary key", ColumnName:="OverdueLetterTemplateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property OverdueLetterTemplateId() As Nullable(Of Integer)
			Get
				' Nullable(Of Integer) is a value type, so the caller receives a copy and changing
				' it does not alter the stored id.
				Dim result As Nullable(Of Integer) = _OverdueLetterTemplateId
				Return result
			End Get
			Set(value As Nullable(Of Integer))
				' Accepts Nothing, which clears the id.
				_OverdueLetterTemplateId = value
			End Set
		End Property

		'''<summary>
		''' name of letter template
		'''</summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="name of letter template", ColumnName:="LetterTemplateName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
		Public Overridable Property LetterTemplateName() As String
			Get
				' Returns the stored string reference itself; strings are immutable, so callers
				' cannot change the field through it.
				Dim result As String = _LetterTemplateName
				Return result
			End Get
			Set(value As String)
				' No length or null check is made here against the 50-character, non-null column
				' its attribute describes.
				_LetterTemplateName = value
			End Set
		End Property

		'''<summary>
		''' letter format for userdefined overdue letter.
		'''</summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="letter format for userdefined overdue letter.", ColumnName:="LetterFormat", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
		Public Overridable Property LetterFormat() As String
			Get
				Dim result As String = _LetterFormat
				Return result
			End Get
			Set(value As String)
				' Stored verbatim, with no trimming and no check against the 1000-character column
				' size in the attribute.
				_LetterFormat = value
			End Set
		End Property

		''' <summary>
		''' Unlike the three properties above, this column is recorded as allowing nulls and has an
		''' empty description; the same holds for the other three audit properties below.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Dim result As Nullable(Of Integer) = _CreatedBy
				Return result
			End Get
			Set(value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' The attribute records a datetime column with precision 23 and scale 3.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Dim result As Nullable(Of DateTime) = _CreatedOn
				Return result
			End Get
			Set(value As Nullable(Of DateTime))
				' Nothing in this class fills this in automatically, so it keeps whatever the
				' caller or constructor supplied, including no value.
				_CreatedOn = value
			End Set
		End Property

		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Dim result As Nullable(Of Integer) = _LastModifiedBy
				Return result
			End Get
			Set(value As Nullable(Of Integer))
				' Setting the other properties does not update this field; callers must set it
				' themselves when they change the template.
				_LastModifiedBy = value
			End Set
		End Property

		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Dim result As Nullable(Of DateTime) = _LastModifiedOn
				Return result
			End Get
			Set(value As Nullable(Of DateTime))
				' Like LastModifiedBy, this value changes only through this setter or the full
				' constructor.
				_LastModifiedOn = value
			End Set
		End Property

#End Region

	End Class
End Namespace
