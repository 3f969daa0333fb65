' Holds one appraisal type record as eleven fields, each exposed through a matching overridable
' property with no logic beyond get and set. Values arrive either all at once through the
' parameterized constructor, which copies each argument into its field in declaration order, or
' one at a time through the setters after the empty constructor. Each property carries an
' AdDbColumnInfoAttribute recording its column name, database type, size, nullability and key
' flags, so code that reads these attributes by reflection can pair columns with properties. The
' class itself performs no validation, loading or saving.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data
Imports System.Xml.XPath
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
Public Class p_AppraisalType

''' <summary>
''' Nothing until assigned, which lets an unsaved record leave the key empty, since its attribute
''' marks the column as identity and auto-increment.
''' </summary>
Private _AppraisalTypeId As System.Nullable(Of Integer)
Private _Code As String
Private _Name As String
''' <summary>
''' Nothing is accepted here even though the attribute declares AllowDbNull False; the class does
''' not check it.
''' </summary>
Private _SeqNo As System.Nullable(Of Integer)
Private _Remarks As String
''' <summary>
''' Held as a plain nullable integer; the class attaches no meaning to particular values and checks
''' no range.
''' </summary>
Private _Status As System.Nullable(Of Integer)
Private _CreatedBy As System.Nullable(Of Integer)
Private _CreatedOn As System.Nullable(Of DateTime)
Private _LastModifiedBy As System.Nullable(Of Integer)
Private _LastModifiedOn As System.Nullable(Of DateTime)
''' <summary>
''' Three states are possible: True, False, or Nothing when no value has been set or read.
''' </summary>
Private _Visible As System.Nullable(Of Boolean)

''' <summary>
''' Leaves every field Nothing, so an object built this way reports HasValue False on every nullable
''' property until its setter is called.
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Arguments are positional and several neighbours share a type, so swapping createdby with
''' lastmodifiedby, or createdon with lastmodifiedon, still compiles and silently stores each value
''' in the other field.
''' </summary>
Public Sub New(appraisaltypeid As System.Nullable(Of Integer), code As String, name As String, seqno As System.Nullable(Of Integer), remarks As String, status As System.Nullable(Of Integer), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime), visible As System.Nullable(Of Boolean))

' Each field is assigned directly from its argument; passing Nothing for any of them leaves that
' field empty, with no default applied.
Me._AppraisalTypeId = appraisaltypeid
Me._Code = code
Me._Name = name
Me._SeqNo = seqno
Me._Remarks = remarks
Me._Status = status
Me._CreatedBy = createdby
Me._CreatedOn = createdon
Me._LastModifiedBy = lastmodifiedby
Me._LastModifiedOn = lastmodifiedon
Me._Visible = visible

End Sub

	''' <summary>
	''' Every attribute in this class has ColumnOrdinal 0, so the ordinal does not tell columns
	''' apart; ColumnName is what differs per property. This is the only property flagged
	''' IsPrimaryKey and IsReadOnly, yet its setter still accepts any value. Overridable lets a
	''' subclass intercept the getter or setter.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Int32, ColumnDescription:= "", ColumnName:= "AppraisalTypeId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:= True, IsAutoIncrement:= True, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= True, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= True, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int")>  _
		Public Overridable Property AppraisalTypeId() As System.Nullable(Of Integer)
		Get 
			' Returns the stored Nullable as is, so callers must test HasValue before reading
			' Value or they get an exception on an empty key.
			Return _AppraisalTypeId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			' Stores the value with no check for duplicates, zero or negatives.
			_AppraisalTypeId = value
		End Set
	End Property

	''' <summary>
	''' The attribute gives a column size of 10, but the setter does not trim or reject longer text;
	''' a 12-character code is kept whole in the object.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.String, ColumnDescription:= "", ColumnName:= "Code", ColumnOrdinal:= 0, ColumnSize:= 10, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(String), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:= "varchar")>  _
		Public Overridable Property Code() As String
		Get 
			Return _Code
		End Get
		Set(ByVal value As String)
			' Nothing and the empty string are both stored unchanged and remain distinct here.
			_Code = value
		End Set
	End Property

	''' <summary>
	''' The column size of 100 is recorded only in the attribute; the property enforces no length.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.String, ColumnDescription:= "", ColumnName:= "Name", ColumnOrdinal:= 0, ColumnSize:= 100, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(String), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:= "varchar")>  _
		Public Overridable Property Name() As String
		Get 
			Return _Name
		End Get
		Set(ByVal value As String)
			_Name = value
		End Set
	End Property

	''' <summary>
	''' Declared non-nullable in the attribute while the property type is nullable, so an object can
	''' hold an empty SeqNo that the column would not accept.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Int32, ColumnDescription:= "", ColumnName:= "SeqNo", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int")>  _
		Public Overridable Property SeqNo() As System.Nullable(Of Integer)
		Get 
			Return _SeqNo
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SeqNo = value
		End Set
	End Property

	''' <summary>
	''' Unlike Code and Name, this column allows nulls, and its attribute records a size of 255.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.String, ColumnDescription:= "", ColumnName:= "Remarks", ColumnOrdinal:= 0, ColumnSize:= 255, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(String), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlString), CoreDbType:= "varchar")>  _
		Public Overridable Property Remarks() As String
		Get 
			Return _Remarks
		End Get
		Set(ByVal value As String)
			_Remarks = value
		End Set
	End Property

	''' <summary>
	''' Marked AllowDbNull False in its attribute, like SeqNo, but the property accepts Nothing.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Int32, ColumnDescription:= "", ColumnName:= "Status", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= False, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int")>  _
		Public Overridable Property Status() As System.Nullable(Of Integer)
		Get 
			Return _Status
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_Status = value
		End Set
	End Property

	''' <summary>
	''' Set and read like any other field; nothing in this class fills it automatically when a
	''' record is built.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Int32, ColumnDescription:= "", ColumnName:= "CreatedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int")>  _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get 
			Return _CreatedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' This is the only attribute here with HasDefaultValue True; the property does not apply that
	''' default, so the field stays Nothing unless assigned.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.DateTime, ColumnDescription:= "", ColumnName:= "CreatedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= False, HasDefaultValue:= True, DefaultValue:= 0, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:= "datetime")>  _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		Get 
			Return _CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property

	''' <summary>
	''' Nullable both here and in its attribute, so a record that was never modified can keep it
	''' empty.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Int32, ColumnDescription:= "", ColumnName:= "LastModifiedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int")>  _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get 
			Return _LastModifiedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' Kept separate from CreatedOn with no ordering check; a LastModifiedOn earlier than CreatedOn
	''' is stored as given.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.DateTime, ColumnDescription:= "", ColumnName:= "LastModifiedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:= "datetime")>  _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		Get 
			Return _LastModifiedOn
		End Get
		Set(ByVal value As System.Nullable(Of DateTime))
			_LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' Maps to a bit column of size 1; a stored Nothing stands for a null column value rather than
	''' False.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:= DbType.Boolean, ColumnDescription:= "", ColumnName:= "Visible", ColumnOrdinal:= 0, ColumnSize:= 1, IsUnique:= False, IsKey:= False, AllowDbNull:= True, IsIdentity:= False, IsAutoIncrement:= False, DataTypeName:= Nothing, DataType:= GetType(Boolean), IsPrimaryKey:= False, HasDefaultValue:= False, DefaultValue:= Nothing, IsReadOnly:= False, IsForeignKey:= False, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 255, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:= "bit")>  _
		Public Overridable Property Visible() As System.Nullable(Of Boolean)
		Get 
			Return _Visible
		End Get
		Set(ByVal value As System.Nullable(Of Boolean))
			' Assigning Nothing clears the flag back to its unset state rather than to False.
			_Visible = value
		End Set
	End Property


End Class
End Namespace
