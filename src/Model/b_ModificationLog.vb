' Represents one entry of a change log that records a single column's old and new value for a
' named table, linked to an account, with who entered it, who passed it, an accept/reject flag, a
' transaction date and creation and modification stamps. The class has no logic of its own: values
' arrive through the full constructor or the property setters, sit in private fields, and leave
' through the getters with nothing validated, trimmed or converted in between. Each property
' carries an AdDbColumnInfoAttribute that records the column name, database type, size,
' nullability and key flags for that value. The in-memory types are looser than those flags, so a
' value the attribute declares non-null can still hold Nothing here.
Imports Pelravia.Bank.Model

Namespace Model

#Region "b_ModificationLog Entity"
''' <summary>
''' Exposes fourteen properties, one for each column described in the attributes below. Every
''' property is Overridable, so a derived type can intercept reads or writes of any single column
''' value.
''' </summary>
Public Class b_ModificationLog
	Inherits AdEntity
	
#Region "Constructors"
        ''' <summary>
        ''' This is default constructor
        ''' </summary>
        ''' <remarks></remarks>
		Public Sub New()
		End Sub
		
        ''' <summary>
        ''' This is another constructor 
        ''' </summary>
        ''' <param name="modificationlogid">Primary Key</param>
        ''' <param name="accountid">Account Number</param>
        ''' <param name="tablename">Table Name</param>
        ''' <param name="columnname">Column Name</param>
        ''' <param name="oldvalue">Old Value of the Column</param>
        ''' <param name="newvalue">New Value of the Column</param>
        ''' <param name="enteredby">User Id</param>
        ''' <param name="passedby">Officer Id</param>
        ''' <param name="acceptrejectflag">0=N,1=Y</param>
        ''' <param name="transactiondate">Transaction Date</param>
        ''' <param name="createdby">Holds the user id who entered the record.</param>
        ''' <param name="createdon">Holds the date on which record created.</param>
        ''' <param name="lastmodifiedby">Holds the user id who recently modified the record.</param>
        ''' <param name="lastmodifiedon">Holds the date on which record last modified.</param>
        ''' <remarks></remarks>
		Public Sub New(ByVal modificationlogid As Integer?, ByVal accountid As Integer?, ByVal tablename As String, ByVal columnname As String, ByVal oldvalue As String, ByVal newvalue As String, ByVal enteredby As Integer?, ByVal passedby As Integer?, ByVal acceptrejectflag As Boolean?, ByVal transactiondate As DateTime?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
			' The backing fields are assigned directly rather than through the properties, so a
			' setter override in a derived class does not run during construction. The arguments
			' are positional, and several share a type: enteredby, passedby, createdby and
			' lastmodifiedby are all Integer?. Swapping two of them compiles and silently stores
			' the wrong ids.
			_ModificationLogId = modificationlogid
			' Stored without any lookup. The attribute names b_Account.AccountId as the referenced
			' column, so a value that does not exist there is only caught, if at all, outside this
			' class.
			_AccountId = accountid
			' Both names are declared as varchar of size 50 with AllowDbNull False, yet a longer
			' string or Nothing is kept here unchanged.
			_TableName = tablename
			_ColumnName = columnname
			' Old and new values are held as strings whatever the type of the logged column, for
			' example "100" and "250" for an integer balance. The attribute allows up to 4000
			' characters.
			_OldValue = oldvalue
			_NewValue = newvalue
			' These two are separate ids. The attributes allow PassedBy to be null but not
			' EnteredBy, so an entry can carry the entering user while PassedBy is still Nothing.
			_EnteredBy = enteredby
			_PassedBy = passedby
			' A Boolean? has three in-memory states. Nothing is distinct from False, even though
			' the attribute declares the bit column non-null.
			_AcceptRejectFlag = acceptrejectflag
			' Taken exactly as passed. No date is defaulted to the current time here.
			_TransactionDate = transactiondate
			' The four audit stamps are supplied by the caller and not computed in this class.
			' Passing Nothing leaves them empty.
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
#End Region


#Region "Public Properties"

		' Primary Key
        ''' <summary>
        ''' Primary Key
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="Primary Key",  _
			 ColumnName:="ModificationLogId",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=True,  _
			 IsAutoIncrement:=True,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=True,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=True,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property ModificationLogId() As Integer?
			Get
				' Returns Nothing for an entry built with the parameterless constructor, because
				' no value has been assigned yet.
				Return _ModificationLogId
			End Get
			
			Set(ByVal value As Integer?)
				' The setter is public even though the attribute marks this column as identity,
				' auto-increment and read-only, so the database is declared as the source of the
				' value.
				_ModificationLogId = value
			End Set
		End Property
		''' <summary>
		''' The attribute flags this as the primary key through IsPrimaryKey, while IsKey and
		''' IsUnique stay False.
		''' </summary>
		Private _ModificationLogId As Integer? 	

		
		
		
		' Account Number
        ''' <summary>
        ''' Account Number
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="Account Number",  _
			 ColumnName:="AccountId",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=True,  _
			 FkColumnName:="AccountId",  _
			 FkTableName:="b_Account",  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property AccountId() As Integer?
			Get
				' Nothing is a valid value here, because the attribute sets AllowDbNull True for
				' AccountId.
				Return _AccountId
			End Get
			
			Set(ByVal value As Integer?)
				' No range check is made, so zero or a negative id is stored as given.
				_AccountId = value
			End Set
		End Property
		''' <summary>
		''' Declared as a foreign key through IsForeignKey, FkTableName and FkColumnName, unlike the
		''' other id properties in this class.
		''' </summary>
		Private _AccountId As Integer? 	

		
		
		
		' Table Name
        ''' <summary>
        ''' Table Name
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
			 ColumnDescription:="Table Name",  _
			 ColumnName:="TableName",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=50,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(String),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=255,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString),  _
			 CoreDbType:="varchar")> _
		Public Overridable Property TableName() As String
			Get
				' Every property in this class gives ColumnOrdinal 0, so the ordinal does not tell
				' columns apart. The ColumnName value in each attribute does.
				Return _TableName
			End Get
			
			Set(ByVal value As String)
				' Stored as given, with no trimming and no check against the declared size of 50.
				_TableName = value
			End Set
		End Property
		Private _TableName As String 	

		
		
		
		' Column Name
        ''' <summary>
        ''' Column Name
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
			 ColumnDescription:="Column Name",  _
			 ColumnName:="ColumnName",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=50,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(String),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=255,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString),  _
			 CoreDbType:="varchar")> _
		Public Overridable Property ColumnName() As String
			Get
				' Holds the name of the logged column as text. It is not checked against TableName
				' or against any real schema.
				Return _ColumnName
			End Get
			
			Set(ByVal value As String)
				' An empty string and Nothing are kept as different values. The attribute declares
				' the column non-null.
				_ColumnName = value
			End Set
		End Property
		Private _ColumnName As String 	

		
		
		
		' Old Value of the Column
        ''' <summary>
        ''' Old Value of the Column
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
			 ColumnDescription:="Old Value of the Column",  _
			 ColumnName:="OldValue",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4000,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(String),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=255,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString),  _
			 CoreDbType:="varchar")> _
		Public Overridable Property OldValue() As String
			Get
				' Nothing and "" are distinct here, and the attribute allows the database column
				' to be null.
				Return _OldValue
			End Get
			
			Set(ByVal value As String)
				' No length check is made, so text beyond the declared 4000 characters is still
				' held in memory.
				_OldValue = value
			End Set
		End Property
		Private _OldValue As String 	

		
		
		
		' New Value of the Column
        ''' <summary>
        ''' New Value of the Column
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.String, _
			 ColumnDescription:="New Value of the Column",  _
			 ColumnName:="NewValue",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4000,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(String),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=255,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString),  _
			 CoreDbType:="varchar")> _
		Public Overridable Property NewValue() As String
			Get
				' Paired with OldValue, and both share the same declared type and size.
				Return _NewValue
			End Get
			
			Set(ByVal value As String)
				' Stored exactly as given, with nothing compared against OldValue. Equal old and
				' new values are accepted.
				_NewValue = value
			End Set
		End Property
		Private _NewValue As String 	

		
		
		
		' User Id
        ''' <summary>
        ''' User Id
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="User Id",  _
			 ColumnName:="EnteredBy",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property EnteredBy() As Integer?
			Get
				' The id of the user who entered the logged change.
				Return _EnteredBy
			End Get
			
			Set(ByVal value As Integer?)
				' Accepts Nothing despite AllowDbNull False in the attribute, so a missing value
				' is not rejected in this class.
				_EnteredBy = value
			End Set
		End Property
		Private _EnteredBy As Integer? 	

		
		
		
		' Officer Id
        ''' <summary>
        ''' Officer Id
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="Officer Id",  _
			 ColumnName:="PassedBy",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property PassedBy() As Integer?
			Get
				' May be Nothing, as its attribute allows a null column.
				Return _PassedBy
			End Get
			
			Set(ByVal value As Integer?)
				' No check is made that this id differs from EnteredBy.
				_PassedBy = value
			End Set
		End Property
		Private _PassedBy As Integer? 	

		
		
		
		' 0=N,1=Y
        ''' <summary>
        ''' 0=N,1=Y
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Boolean, _
			 ColumnDescription:="0=N,1=Y",  _
			 ColumnName:="AcceptRejectFlag",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=1,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Boolean),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=255,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlBoolean),  _
			 CoreDbType:="bit")> _
		Public Overridable Property AcceptRejectFlag() As Boolean?
			Get
				' Returns Nothing when the flag was never set. Callers testing only True or False
				' must handle that third state.
				Return _AcceptRejectFlag
			End Get
			
			Set(ByVal value As Boolean?)
				' Stored as given. The mapped column is a bit, where True corresponds to 1 and
				' False to 0.
				_AcceptRejectFlag = value
			End Set
		End Property
		Private _AcceptRejectFlag As Boolean? 	

		
		
		
		' Transaction Date
        ''' <summary>
        ''' Transaction Date
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, _
			 ColumnDescription:="Transaction Date",  _
			 ColumnName:="TransactionDate",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=8,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=False,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(DateTime),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=23,  _
			 NumericScale:=3,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime),  _
			 CoreDbType:="datetime")> _
		Public Overridable Property TransactionDate() As DateTime?
			Get
				' Declared non-null in the attribute, but it returns Nothing until a value is
				' assigned.
				Return _TransactionDate
			End Get
			
			Set(ByVal value As DateTime?)
				' The DateTime is kept as passed, including its Kind. No conversion to local or
				' universal time happens here.
				_TransactionDate = value
			End Set
		End Property
		Private _TransactionDate As DateTime? 	

		
		
		
		' Holds the user id who entered the record.
        ''' <summary>
        ''' Holds the user id who entered the record.
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="Holds the user id who entered the record.",  _
			 ColumnName:="CreatedBy",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Integer?
			Get
				' The attributes allow all four audit stamps to be null.
				Return _CreatedBy
			End Get
			
			Set(ByVal value As Integer?)
				' Not filled in automatically; whatever the caller assigns, including Nothing, is
				' kept.
				_CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As Integer? 	

		
		
		
		' Holds the date on which record created.
        ''' <summary>
        ''' Holds the date on which record created.
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, _
			 ColumnDescription:="Holds the date on which record created.",  _
			 ColumnName:="CreatedOn",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=8,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(DateTime),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=23,  _
			 NumericScale:=3,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime),  _
			 CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As DateTime?
			Get
				' Holds the date on which the entry was created, as assigned by the caller.
				Return _CreatedOn
			End Get
			
			Set(ByVal value As DateTime?)
				' Nothing stops this from being set to a date later than LastModifiedOn.
				_CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As DateTime? 	

		
		
		
		' Holds the user id who recently modified the record.
        ''' <summary>
        ''' Holds the user id who recently modified the record.
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.Int32, _
			 ColumnDescription:="Holds the user id who recently modified the record.",  _
			 ColumnName:="LastModifiedBy",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=4,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(Integer),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=10,  _
			 NumericScale:=255,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32),  _
			 CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				' Holds the id of the user who last modified the entry.
				Return _LastModifiedBy
			End Get
			
			Set(ByVal value As Integer?)
				' Overwritten on every assignment. The class keeps no history of earlier
				' modifiers.
				_LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As Integer? 	

		
		
		
		' Holds the date on which record last modified.
        ''' <summary>
        ''' Holds the date on which record last modified.
        ''' </summary>	
		<AdDbColumnInfoAttribute(DbType:=Data.DbType.DateTime, _
			 ColumnDescription:="Holds the date on which record last modified.",  _
			 ColumnName:="LastModifiedOn",  _
			 ColumnOrdinal:=0,  _
			 ColumnSize:=8,  _
			 IsUnique:=False,  _
			 IsKey:=False,  _
			 AllowDbNull:=True,  _
			 IsIdentity:=False,  _
			 IsAutoIncrement:=False,  _
			 DataTypeName:=Nothing,  _
			 DataType:=GetType(DateTime),  _
			 IsPrimaryKey:=False,  _
			 HasDefaultValue:=False,  _
			 DefaultValue:=Nothing,  _
			 IsReadOnly:=False,  _
			 IsForeignKey:=False,  _
			 FkColumnName:=Nothing,  _
			 FkTableName:=Nothing,  _
			 NumericPrecision:=23,  _
			 NumericScale:=3,  _
			 ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime),  _
			 CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As DateTime?
			Get
				' Returns the last assigned value, or Nothing if it was never set.
				Return _LastModifiedOn
			End Get
			
			Set(ByVal value As DateTime?)
				' Not updated automatically when other properties change; a caller must set it
				' explicitly.
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Last backing field of the class. Like the others, it is written only by the full
		''' constructor and by this property's setter.
		''' </summary>
		Private _LastModifiedOn As DateTime? 	

		
		
		
#End Region

	
End Class
#End Region

End Namespace
