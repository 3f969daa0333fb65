' Holds one row of the b_PassBookPrintItems table as an in-memory object, with seven properties
' that map one-to-one to columns. Each public property reads and writes a private Nullable or
' String backing field with no conversion or checking, so the object carries whatever the caller
' assigns. The AdDbColumnInfoAttribute on each property records the column name, database type,
' size, key and nullability for the Pelravia.AdDbManagement code to read; the class itself never
' consults that metadata. An object can be built empty and filled property by property, or filled
' in one step through the seven-argument constructor.
Imports System.Data.Common
Imports Pelravia.AdDbManagement

Namespace Model
#Region "Model class for table b_PassBookPrintItems"
 ''' <summary>
 ''' Every property is Overridable, so a derived class can change how any column value is stored or
 ''' read.
 ''' </summary>
 Public Class b_PassBookPrintItems
#Region "Ctors"
	''' <summary>
	''' Leaves every field at its default, which is Nothing for the String and for each Nullable
	''' field, so HasValue is False on each until something is assigned.
	''' </summary>
	Public Sub New()

	End Sub

	''' <summary>
	''' Arguments are positional and follow the property order below. Swapping createdby and
	''' lastmodifiedby (both Integer?) or createdon and lastmodifiedon (both DateTime?) still
	''' compiles, but it fills the wrong columns.
	''' </summary>
	Public Sub New(ByVal passbookprintitemid As System.Nullable(Of Integer), _
 						ByVal itemname As String, _
 						ByVal isforfirstpage As System.Nullable(Of Boolean), _
 						ByVal createdby As System.Nullable(Of Integer), _
 						ByVal createdon As System.Nullable(Of DateTime), _
 						ByVal lastmodifiedby As System.Nullable(Of Integer), _
 						ByVal lastmodifiedon As System.Nullable(Of DateTime)) 
		' Writes the backing fields directly rather than going through the Overridable setters, so
		' a setter override in a derived class does not run during construction.
		_PassBookPrintItemId = passbookprintitemid
		_ItemName = itemname
		_IsForFirstPage = isforfirstpage
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub
#End Region

	
	''' <summary>
	''' Backing field for the column the attribute marks as primary key, identity and
	''' auto-increment; it stays Nothing until the constructor or a caller assigns it.
	''' </summary>
	Private _PassBookPrintItemId As System.Nullable(Of Integer)
	
	Private _ItemName As String
	
	Private _IsForFirstPage As System.Nullable(Of Boolean)
	
	Private _CreatedBy As System.Nullable(Of Integer)
	
	Private _CreatedOn As System.Nullable(Of DateTime)
	
	Private _LastModifiedBy As System.Nullable(Of Integer)
	
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	

	''' <summary>
	''' To get/set PassBookPrintItemId 
	''' </summary>
	''' <value> Database Column Type= int , Nullable = False </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.Int32, _
	   ColumnDescription:="", _
	   ColumnName:="PassBookPrintItemId", _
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
	   CoreDbType:="int")> _
	Public Overridable Property PassBookPrintItemId() As System.Nullable(Of Integer)
		Get
			' Returns Nothing for an object made with the parameterless constructor until a value
			' is set.
			Return _PassBookPrintItemId 
		End Get
		Set(Value As System.Nullable(Of Integer))
				' The setter is public and stores any value. The IsReadOnly flag in the attribute
				' is only metadata and does not restrict assignment in this class.
				_PassBookPrintItemId = Value
		End Set
	End Property

	''' <summary>
	''' To get/set ItemName 
	''' </summary>
	''' <value> Database Column Type= varchar , Nullable = False </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.String, _
	   ColumnDescription:="", _
	   ColumnName:="ItemName", _
	   ColumnOrdinal:=0, _
	   ColumnSize:=50, _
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
	   CoreDbType:="varchar")> _
	Public Overridable Property ItemName() As String
		Get
			' Can return Nothing even though the attribute records the column as not nullable,
			' because the field starts as Nothing and nothing here fills it.
			Return _ItemName 
		End Get
		Set(Value As String)
				' Stores any string, including Nothing or one longer than the 50 recorded in
				' ColumnSize, because length is not checked in this class.
				_ItemName = Value
		End Set
	End Property

	''' <summary>
	''' To get/set IsForFirstPage 
	''' </summary>
	''' <value> Database Column Type= bit , Nullable = False </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.Boolean, _
	   ColumnDescription:="", _
	   ColumnName:="IsForFirstPage", _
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
	   CoreDbType:="bit")> _
	Public Overridable Property IsForFirstPage() As System.Nullable(Of Boolean)
		Get
			' The value has three states: True, False, or Nothing when unset, even though the
			' attribute records a non-null bit column.
			Return _IsForFirstPage 
		End Get
		Set(Value As System.Nullable(Of Boolean))
				' Stored as given; assigning Nothing clears HasValue rather than meaning False.
				_IsForFirstPage = Value
		End Set
	End Property

	''' <summary>
	''' To get/set CreatedBy 
	''' </summary>
	''' <value> Database Column Type= int , Nullable = True </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.Int32, _
	   ColumnDescription:="", _
	   ColumnName:="CreatedBy", _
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
	   CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			' Returns Nothing when no creator was assigned; the attribute records AllowDbNull as
			' True for this column, so Nothing is an accepted value here.
			Return _CreatedBy 
		End Get
		Set(Value As System.Nullable(Of Integer))
				' Nothing in this class fills the audit fields automatically, so callers set
				' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn themselves.
				_CreatedBy = Value
		End Set
	End Property

	''' <summary>
	''' To get/set CreatedOn 
	''' </summary>
	''' <value> Database Column Type= datetime , Nullable = True </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.DateTime, _
	   ColumnDescription:="", _
	   ColumnName:="CreatedOn", _
	   ColumnOrdinal:=0, _
	   ColumnSize:=8, _
	   IsUnique:=False, _
	   IsKey:=False, _
	   AllowDbNull:=True, _
	   IsIdentity:=False, _
	   IsAutoIncrement:=False, _
	   DataTypeName:=Nothing, _
	   DataType:=GetType(DateTime), _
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
	   CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get
			' The DateTime is returned exactly as stored, with no time-zone or range adjustment.
			Return _CreatedOn 
		End Get
		Set(Value As System.Nullable(Of DateTime))
				' Any DateTime is accepted, with no conversion to the datetime column's range or
				' precision.
				_CreatedOn = Value
		End Set
	End Property

	''' <summary>
	''' To get/set LastModifiedBy 
	''' </summary>
	''' <value> Database Column Type= int , Nullable = True </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.Int32, _
	   ColumnDescription:="", _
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
	   CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			' Like CreatedBy, Nothing is allowed here because the attribute records the column as
			' nullable.
			Return _LastModifiedBy 
		End Get
		Set(Value As System.Nullable(Of Integer))
				' Independent of CreatedBy; setting one never changes the other.
				_LastModifiedBy = Value
		End Set
	End Property

	''' <summary>
	''' To get/set LastModifiedOn 
	''' </summary>
	''' <value> Database Column Type= datetime , Nullable = True </value>
	<AdDbColumnInfoAttribute( _
	   DbType:=System.Data.DbType.DateTime, _
	   ColumnDescription:="", _
	   ColumnName:="LastModifiedOn", _
	   ColumnOrdinal:=0, _
	   ColumnSize:=8, _
	   IsUnique:=False, _
	   IsKey:=False, _
	   AllowDbNull:=True, _
	   IsIdentity:=False, _
	   IsAutoIncrement:=False, _
	   DataTypeName:=Nothing, _
	   DataType:=GetType(DateTime), _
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
	   CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get
			' Returns Nothing until a modification time is assigned, including on freshly
			' constructed objects.
			Return _LastModifiedOn 
		End Get
		Set(Value As System.Nullable(Of DateTime))
				' Stored unchanged; keeping it at or after CreatedOn is left to the caller,
				' because no ordering between the two dates is checked here.
				_LastModifiedOn = Value
		End Set
	End Property


 End Class 
#End Region

End Namespace
