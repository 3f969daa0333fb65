' Holds one row of a class-master table as a plain object whose ten properties map to database
' columns. Each property reads and writes a private Nullable or String backing field with no
' checks. Each property also carries an AdDbColumnInfoAttribute giving the column's name, DbType,
' size, nullability and key flags for code that reads this metadata by reflection. An instance is
' either built empty and filled property by property, or filled in one step through the
' ten-argument constructor.
Imports System.Xml.Serialization
Namespace Model
	Public Class b_NPAClassMaster
      
		''' <summary>
		''' Leaves every field Nothing, so code can create an instance first and set only the
		''' properties it has values for.
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>
		''' Arguments are assigned by position, so callers must follow this exact order. The
		''' description, code and caption arguments are all String, so swapping any two of them
		''' still compiles but stores the values in the wrong properties.
		''' </summary>
		Public Sub New(ByVal npaclassmasterid As System.Nullable(Of Int32),ByVal npaclassdescription As String,ByVal isactive As System.Nullable(Of Boolean),ByVal createdby As System.Nullable(Of Int32),ByVal createdon As System.Nullable(Of DateTime),ByVal lastmodifiedby As System.Nullable(Of Int32),ByVal lastmodifiedon As System.Nullable(Of DateTime),ByVal npaclasscode As String,ByVal npaclasscaption As String,ByVal issysentry As System.Nullable(Of Boolean))
        ' No argument is checked here, so Nothing is stored even for columns whose attribute says
        ' AllowDbNull:=False.
        Me._NPAClassMasterId = npaclassmasterid
        Me._NPAClassDescription = npaclassdescription
        Me._isActive = isactive
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._NPAClassCode = npaclasscode
        Me._NPAClassCaption = npaclasscaption
        Me._IsSysEntry = issysentry
		End Sub

		''' <summary>
		''' The value-type fields are Nullable so that "not set" stays distinct from 0, False or a
		''' default date until the object is filled.
		''' </summary>
		Private _NPAClassMasterId As System.Nullable(Of Int32)	
		Private _NPAClassDescription As String	
		Private _isActive As System.Nullable(Of Boolean)	
		Private _CreatedBy As System.Nullable(Of Int32)	
		Private _CreatedOn As System.Nullable(Of DateTime)	
		Private _LastModifiedBy As System.Nullable(Of Int32)	
		Private _LastModifiedOn As System.Nullable(Of DateTime)	
		Private _NPAClassCode As String	
		Private _NPAClassCaption As String	
		Private _IsSysEntry As System.Nullable(Of Boolean)	
		''' <summary>
		''' Identity, auto-increment, read-only primary key. The database supplies this value on
		''' insert, yet the setter below still accepts any number. Every attribute in the class uses
		''' ColumnOrdinal:=0, so ColumnName is the only field that tells the columns apart.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAClassMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property NPAClassMasterId() As System.Nullable(Of Int32)
			Get
				Return _NPAClassMasterId
			End Get
			Set
				_NPAClassMasterId = Value
			End Set
		End Property
		''' <summary>
		''' Declares a non-null varchar of 150 characters. The property enforces neither rule, so a
		''' 151-character string or Nothing is accepted here and only rejected, if at all, when
		''' written to the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="NPAClassDescription", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property NPAClassDescription() As [String]
			Get
				Return _NPAClassDescription
			End Get
			Set
				_NPAClassDescription = Value
			End Set
		End Property
		''' <summary>
		''' Maps to a non-null bit column, but the property type is Nullable(Of Boolean), so
		''' HasValue False can reach any code that writes it unchanged.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="isActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
		Public Overridable Property isActive() As System.Nullable(Of Boolean)
			Get
				Return _isActive
			End Get
			Set
				_isActive = Value
			End Set
		End Property
		''' <summary>
		''' Nullable int, so Nothing here matches a NULL column value rather than an error case.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property
		''' <summary>
		''' datetime column with precision 23 and scale 3 as the attribute records. Nothing is valid
		''' because AllowDbNull is True.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property
		''' <summary>
		''' Nullable int like CreatedBy. The setter does not require it to change together with
		''' LastModifiedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property
		''' <summary>
		''' Same datetime mapping as CreatedOn. The property keeps whatever value it is given and
		''' never updates it on its own when other properties change.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property
		''' <summary>
		''' Declares a char column of size 2 that allows NULL. A three-character value such as "ABC"
		''' fits this String property but exceeds the declared column size.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="NPAClassCode", ColumnOrdinal:=0, ColumnSize:=2, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")>  _
		Public Overridable Property NPAClassCode() As [String]
			Get
				Return _NPAClassCode
			End Get
			Set
				_NPAClassCode = Value
			End Set
		End Property
		''' <summary>
		''' Non-null varchar of 150, like the description. No length or null check is applied in
		''' this class.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="NPAClassCaption", ColumnOrdinal:=0, ColumnSize:=150, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property NPAClassCaption() As [String]
			Get
				Return _NPAClassCaption
			End Get
			Set
				_NPAClassCaption = Value
			End Set
		End Property
		''' <summary>
		''' Non-null bit column held as Nullable(Of Boolean). As with isActive, an unset value is
		''' allowed in memory even though the attribute marks the column not nullable.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsSysEntry", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
		Public Overridable Property IsSysEntry() As System.Nullable(Of Boolean)
			Get
				Return _IsSysEntry
			End Get
			Set
				_IsSysEntry = Value
			End Set
		End Property
	End Class
End Namespace
