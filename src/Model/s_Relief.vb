' Holds one row of relief data as a plain in-memory record, with no behaviour beyond storing and
' returning values. Each private field backs one Overridable property, and each property carries
' an AdDbColumnInfoAttribute that describes the matching database column: its name, type, size,
' nullability and key role. Code elsewhere can read these attributes by reflection to map rows to
' objects and back, so the class itself never touches a database. Values reach the fields either
' through the full constructor or through the property setters, and the two paths store exactly
' the same thing.
Imports Pelravia.Common
Imports Pelravia.Common.PelraviaCommon
Namespace Model
''' <summary>
''' Every stored value is either a reference type or a Nullable value type, so each one can be
''' Nothing. This lets an instance stand for a row that is only partly loaded or not yet saved.
''' </summary>
Public Class s_Relief
#Region "Constructors"
''' <summary>
''' Leaves every field at Nothing, including ReliefId, so the new instance has no key until one is
''' assigned.
''' </summary>
Public Sub New()
End Sub
''' <summary>
''' Takes one argument per column, in the same order as the properties are declared below, and
''' copies each argument into its field without checks. Passing Nothing for description is accepted
''' here even though its attribute marks the column as not nullable.
''' </summary>
Public Sub New( _
   ByVal reliefid As System.Nullable(Of Integer), _
   ByVal description As String, _
   ByVal witheffectfrom As System.Nullable(Of DateTime), _
   ByVal amount As System.Nullable(Of Decimal), _
   ByVal allowancedeductionid As System.Nullable(Of Integer), _
   ByVal percentage As System.Nullable(Of Decimal), _
   ByVal maximumamount As System.Nullable(Of Decimal), _
   ByVal multiplefactor As System.Nullable(Of Integer), _
   ByVal typeofrelief As String, _
   ByVal tougle As String, _
   ByVal higherlower As String, _
   ByVal typeofmultiplefactor As String, _
   ByVal createdby As System.Nullable(Of Integer), _
   ByVal createdon As System.Nullable(Of DateTime), _
   ByVal lastmodifyby As System.Nullable(Of Integer), _
   ByVal lastmodifiedon As System.Nullable(Of DateTime), _
   ByVal entrydate As System.Nullable(Of DateTime))
	  ' ReliefId is usually passed as Nothing for a row that has not been inserted, because the
	  ' attribute marks the column as identity and read-only.
	  Me._ReliefId = reliefid
	  Me._Description = description
	  Me._WithEffectFrom = witheffectfrom
	  Me._Amount = amount
	  Me._AllowanceDeductionId = allowancedeductionid
	  Me._Percentage = percentage
	  Me._MaximumAmount = maximumamount
	  Me._MultipleFactor = multiplefactor
	  Me._TypeOfRelief = typeofrelief
	  Me._Tougle = tougle
	  Me._HigherLower = higherlower
	  Me._TypeOfMultipleFactor = typeofmultiplefactor
	  Me._CreatedBy = createdby
	  Me._CreatedOn = createdon
	  Me._LastModifyBy = lastmodifyby
	  Me._LastModifiedOn = lastmodifiedon
	  ' Once the constructor returns, no field is derived from another; each property returns
	  ' exactly what was passed in.
	  Me._EntryDate = entrydate
End Sub
#End Region

#Region "Public Properties"
''' <summary>
''' Nothing here means no key has been assigned yet, since Integer itself cannot represent a missing
''' identity value.
''' </summary>
Private _ReliefId As System.Nullable(Of Integer)
''' <summary>
''' Marked as primary key, identity, auto-increment and read-only, so the stored value is produced
''' on insert rather than supplied by the caller. The setter still accepts any value.
''' </summary>
<AdDbColumnInfoAttribute(dbType:=DbType.Int32, columnDescription:="", columnName:="ReliefId", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=True, isAutoIncrement:=True, dataTypeName:=Nothing, dataType:=GetType(System.Int32), IsPrimaryKey:=True, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=True, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ReliefId() As System.Nullable(Of Integer)
	Get
		Return Me._ReliefId
	End Get
	Set(ByVal Value As System.Nullable(Of Integer))
		' Assigns the value without validation, so a caller can overwrite a key that was loaded
		' from a row.
		Me._ReliefId = Value
	End Set
End Property
''' <summary>
''' Not nullable in the column metadata and limited to 100 characters, but the field accepts Nothing
''' and longer text. A 120-character value is only caught by whatever later writes it to the column.
''' </summary>
Private _Description As String
<AdDbColumnInfoAttribute(dbType:=DbType.String, columnDescription:="", columnName:="Description", columnOrdinal:=0, columnSize:=100, isUnique:=False, isKey:=False, allowDbNull:=False, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.String), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Description() As String
	Get
		Return Me._Description
	End Get
	Set(ByVal Value As String)
		Me._Description = Value
	End Set
End Property
''' <summary>
''' Nullable in both the field and the column, so Nothing maps to a database null. A non-null value
''' must lie within the SQL datetime range, which starts at 1753, or the write will fail.
''' </summary>
Private _WithEffectFrom As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(dbType:=DbType.DateTime, columnDescription:="", columnName:="WithEffectFrom", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.DateTime), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property WithEffectFrom() As System.Nullable(Of DateTime)
	Get
		Return Me._WithEffectFrom
	End Get
	Set(ByVal Value As System.Nullable(Of DateTime))
		Me._WithEffectFrom = Value
	End Set
End Property
''' <summary>
''' Typed as SqlMoney, so the column keeps at most four decimal places. An amount of 10.12345 would
''' be stored with four.
''' </summary>
Private _Amount As System.Nullable(Of Decimal)
<AdDbColumnInfoAttribute(dbType:=DbType.Decimal, columnDescription:="", columnName:="Amount", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Decimal), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=19, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property Amount() As System.Nullable(Of Decimal)
	Get
		Return Me._Amount
	End Get
	Set(ByVal Value As System.Nullable(Of Decimal))
		Me._Amount = Value
	End Set
End Property
''' <summary>
''' Foreign-key value. The attribute names the AllowanceDeductionID column of s_AllowanceDeduction
''' as its target.
''' </summary>
Private _AllowanceDeductionId As System.Nullable(Of Integer)
''' <summary>
''' Only the column metadata declares the foreign key. Setting an id with no matching row in
''' s_AllowanceDeduction is not rejected here and would fail only when written.
''' </summary>
<AdDbColumnInfoAttribute(dbType:=DbType.Int32, columnDescription:="", columnName:="AllowanceDeductionId", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Int32), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=True, fkColumnName:="AllowanceDeductionID", fkTableName:="s_AllowanceDeduction", numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AllowanceDeductionId() As System.Nullable(Of Integer)
	Get
		Return Me._AllowanceDeductionId
	End Get
	Set(ByVal Value As System.Nullable(Of Integer))
		Me._AllowanceDeductionId = Value
	End Set
End Property
''' <summary>
''' Unlike Amount and MaximumAmount, this is a plain decimal column rather than money.
''' </summary>
Private _Percentage As System.Nullable(Of Decimal)
''' <summary>
''' Precision 18 with scale 0 means the column keeps no fractional digits. A value such as 12.5 in
''' the field cannot be held exactly once it is stored.
''' </summary>
<AdDbColumnInfoAttribute(dbType:=DbType.Decimal, columnDescription:="", columnName:="Percentage", columnOrdinal:=0, columnSize:=17, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Decimal), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=18, numericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
Public Overridable Property Percentage() As System.Nullable(Of Decimal)
	Get
		Return Me._Percentage
	End Get
	Set(ByVal Value As System.Nullable(Of Decimal))
		Me._Percentage = Value
	End Set
End Property
''' <summary>
''' Money column like Amount, with the same four-decimal limit and the same null behaviour. No code
''' here relates its value to Amount or Percentage.
''' </summary>
Private _MaximumAmount As System.Nullable(Of Decimal)
<AdDbColumnInfoAttribute(dbType:=DbType.Decimal, columnDescription:="", columnName:="MaximumAmount", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Decimal), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=19, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property MaximumAmount() As System.Nullable(Of Decimal)
	Get
		Return Me._MaximumAmount
	End Get
	Set(ByVal Value As System.Nullable(Of Decimal))
		Me._MaximumAmount = Value
	End Set
End Property
''' <summary>
''' Integer column, so fractional factors cannot be expressed. Nothing maps to a database null.
''' </summary>
Private _MultipleFactor As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(dbType:=DbType.Int32, columnDescription:="", columnName:="MultipleFactor", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Int32), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property MultipleFactor() As System.Nullable(Of Integer)
	Get
		Return Me._MultipleFactor
	End Get
	Set(ByVal Value As System.Nullable(Of Integer))
		Me._MultipleFactor = Value
	End Set
End Property
''' <summary>
''' The column allows one character. The field itself takes a string of any length or Nothing, so
''' the length limit is enforced only by the database side.
''' </summary>
Private _TypeOfRelief As String
<AdDbColumnInfoAttribute(dbType:=DbType.String, columnDescription:="", columnName:="TypeOfRelief", columnOrdinal:=0, columnSize:=1, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.String), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property TypeOfRelief() As String
	Get
		Return Me._TypeOfRelief
	End Get
	Set(ByVal Value As String)
		Me._TypeOfRelief = Value
	End Set
End Property
''' <summary>
''' One-character column, the same as TypeOfRelief and HigherLower. The value is stored and returned
''' unchanged, so its meaning comes only from code that reads it.
''' </summary>
Private _Tougle As String
<AdDbColumnInfoAttribute(dbType:=DbType.String, columnDescription:="", columnName:="Tougle", columnOrdinal:=0, columnSize:=1, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.String), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Tougle() As String
	Get
		Return Me._Tougle
	End Get
	Set(ByVal Value As String)
		Me._Tougle = Value
	End Set
End Property
''' <summary>
''' One-character nullable column. Anything longer than one character passes the setter and is not
''' trimmed.
''' </summary>
Private _HigherLower As String
<AdDbColumnInfoAttribute(dbType:=DbType.String, columnDescription:="", columnName:="HigherLower", columnOrdinal:=0, columnSize:=1, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.String), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property HigherLower() As String
	Get
		Return Me._HigherLower
	End Get
	Set(ByVal Value As String)
		Me._HigherLower = Value
	End Set
End Property
''' <summary>
''' Two-character column, the only short text column here wider than one character.
''' </summary>
Private _TypeOfMultipleFactor As String
<AdDbColumnInfoAttribute(dbType:=DbType.String, columnDescription:="", columnName:="TypeOfMultipleFactor", columnOrdinal:=0, columnSize:=2, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.String), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=255, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property TypeOfMultipleFactor() As String
	Get
		Return Me._TypeOfMultipleFactor
	End Get
	Set(ByVal Value As String)
		Me._TypeOfMultipleFactor = Value
	End Set
End Property
''' <summary>
''' User id for the creating row. No code here fills it, so it stays Nothing unless the caller or
''' the constructor supplies a value.
''' </summary>
Private _CreatedBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(dbType:=DbType.Int32, columnDescription:="", columnName:="CreatedBy", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Int32), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
	Get
		Return Me._CreatedBy
	End Get
	Set(ByVal Value As System.Nullable(Of Integer))
		Me._CreatedBy = Value
	End Set
End Property
''' <summary>
''' Set only by the caller, with no default such as the current time. An unset value maps to null
''' and stays within the datetime range rules noted for WithEffectFrom.
''' </summary>
Private _CreatedOn As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(dbType:=DbType.DateTime, columnDescription:="", columnName:="CreatedOn", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.DateTime), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
	Get
		Return Me._CreatedOn
	End Get
	Set(ByVal Value As System.Nullable(Of DateTime))
		Me._CreatedOn = Value
	End Set
End Property
''' <summary>
''' Modifier id, kept separate from CreatedBy. Updating one of them here never changes the other.
''' </summary>
Private _LastModifyBy As System.Nullable(Of Integer)
<AdDbColumnInfoAttribute(dbType:=DbType.Int32, columnDescription:="", columnName:="LastModifyBy", columnOrdinal:=0, columnSize:=4, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.Int32), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=10, numericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
	Get
		Return Me._LastModifyBy
	End Get
	Set(ByVal Value As System.Nullable(Of Integer))
		Me._LastModifyBy = Value
	End Set
End Property
''' <summary>
''' Like CreatedOn, this is never stamped automatically, so saving a changed instance leaves it at
''' whatever value it last held.
''' </summary>
Private _LastModifiedOn As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(dbType:=DbType.DateTime, columnDescription:="", columnName:="LastModifiedOn", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.DateTime), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
	Get
		Return Me._LastModifiedOn
	End Get
	Set(ByVal Value As System.Nullable(Of DateTime))
		Me._LastModifiedOn = Value
	End Set
End Property
''' <summary>
''' Nullable datetime column with the same range rule as the other date columns. No code here
''' relates it to CreatedOn or WithEffectFrom.
''' </summary>
Private _EntryDate As System.Nullable(Of DateTime)
<AdDbColumnInfoAttribute(dbType:=DbType.DateTime, columnDescription:="", columnName:="EntryDate", columnOrdinal:=0, columnSize:=8, isUnique:=False, isKey:=False, allowDbNull:=True, isIdentity:=False, isAutoIncrement:=False, dataTypeName:=Nothing, dataType:=GetType(System.DateTime), IsPrimaryKey:=False, hasDefaultValue:=False, defaultValue:=Nothing, isReadOnly:=False, isForeignKey:=False, fkColumnName:=Nothing, fkTableName:=Nothing, numericPrecision:=23, numericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property EntryDate() As System.Nullable(Of DateTime)
	Get
		' Returns the stored value as is. Like every getter in this class, it does not convert a
		' missing date into a default.
		Return Me._EntryDate
	End Get
	Set(ByVal Value As System.Nullable(Of DateTime))
		Me._EntryDate = Value
	End Set
End Property
#End Region
End Class
End Namespace
