' Holds one reconciliation-transaction record as eleven nullable fields. Each field is exposed
' through an Overridable property whose AdDbColumnInfoAttribute records the matching column's
' name, database type, size, nullability, key flags and default. The properties only store and
' return their backing fields, and the class never reads its own attributes or touches a database.
' Instances start either empty, with every field Nothing, or fully populated through the
' eleven-argument constructor, which follows the same order as the declarations.
Namespace Model
Public Class x_ReconciliationTransaction

	Private _ReconciliationTransactionId As Nullable(Of Int32)
	''' <summary>
	''' The attribute describes this column as the primary key, an auto-incremented identity, and
	''' read-only. The property still has an ordinary setter, so any caller or subclass can assign a
	''' value here. Nothing in this class tells a stored key apart from one set in code.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReconciliationTransactionId", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ReconciliationTransactionId() As Nullable(Of Int32)
		Get
			Return Me._ReconciliationTransactionId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			' Like every setter in this class, this one stores the value unchanged, including
			' Nothing. It does no range or null check even where the attribute marks the column as
			' not allowing nulls.
			Me._ReconciliationTransactionId = value
		End Set
	End Property
	Private _LedgerId As Nullable(Of Int32)
	''' <summary>
	''' The attribute marks LedgerId as a non-null int but not as a foreign key, so this class
	''' records no link to another table. A new instance holds Nothing here until a value is
	''' assigned.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LedgerId", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LedgerId() As Nullable(Of Int32)
		Get
			Return Me._LedgerId
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._LedgerId = value
		End Set
	End Property
	Private _ReconciliationFlag As Nullable(Of Boolean)
	''' <summary>
	''' Only this flag has hasdefaultvalue True, with a recorded default of 0 for the bit column.
	''' That default lives only in the attribute: the backing field of a new object is Nothing, not
	''' False, until something sets it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="ReconciliationFlag", ColumnOrdinal:=0, ColumnSize:=1, isunique:=False, IsKey:=False, allowdbnull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, _
		hasdefaultvalue:=True, DefaultValue:=0, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property ReconciliationFlag() As Nullable(Of Boolean)
		Get
			' Getters return the Nullable as is, so a caller must test HasValue before reading
			' Value. This matters on a fresh instance, where reading Value throws.
			Return Me._ReconciliationFlag
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			Me._ReconciliationFlag = value
		End Set
	End Property
	Private _VerificationFlag As Nullable(Of Boolean)
	''' <summary>
	''' VerificationFlag is a non-null bit column like ReconciliationFlag, but the attribute records
	''' no default for it. A row built without it carries Nothing, and this class supplies no
	''' fallback value.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="VerificationFlag", ColumnOrdinal:=0, ColumnSize:=1, isunique:=False, IsKey:=False, allowdbnull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property VerificationFlag() As Nullable(Of Boolean)
		Get
			Return Me._VerificationFlag
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			Me._VerificationFlag = value
		End Set
	End Property
	Private _ReconciliationDate As Nullable(Of DateTime)
	''' <summary>
	''' ReconciliationDate allows nulls in its attribute, so Nothing is a valid stored state here.
	''' It is unlike the two flags and LedgerId, whose attributes forbid null.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ReconciliationDate", ColumnOrdinal:=0, ColumnSize:=8, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property ReconciliationDate() As Nullable(Of DateTime)
		Get
			Return Me._ReconciliationDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._ReconciliationDate = value
		End Set
	End Property
	Private _EnteredBy As Nullable(Of Int32)
	''' <summary>
	''' EnteredBy is declared non-null, while the otherwise identical PassedBy below allows null.
	''' The two differ only in that attribute flag.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property EnteredBy() As Nullable(Of Int32)
		Get
			Return Me._EnteredBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._EnteredBy = value
		End Set
	End Property
	Private _PassedBy As Nullable(Of Int32)
	''' <summary>
	''' PassedBy is the nullable counterpart of EnteredBy. Both are plain Int32 values, so the
	''' compiler cannot catch the two being swapped.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PassedBy() As Nullable(Of Int32)
		Get
			Return Me._PassedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._PassedBy = value
		End Set
	End Property

	Private _CreatedBy As Nullable(Of Int32)
	''' <summary>
	''' The four audit fields, CreatedBy/CreatedOn and LastModifiedBy/LastModifiedOn, all allow
	''' nulls in their attributes. The class never fills them on its own: no constructor or setter
	''' here stamps a user or time.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Int32)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._CreatedBy = value
		End Set
	End Property
	''' <summary>
	''' The audit times are plain DateTime values with no kind or zone handling in this class. They
	''' are stored exactly as given.
	''' </summary>
	Private _CreatedOn As Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property
	''' <summary>
	''' Like CreatedBy, this holds an Int32 user value. Nothing in the class keeps it in step with
	''' LastModifiedOn.
	''' </summary>
	Private _LastModifiedBy As Nullable(Of Int32)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Int32))
			Me._LastModifiedBy = value
		End Set
	End Property
	''' <summary>
	''' Last of the eleven columns. A new field added to the class also needs a matching parameter
	''' and assignment in the full constructor, or that constructor will leave the field Nothing.
	''' </summary>
	Private _LastModifiedOn As Nullable(Of DateTime)
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, isunique:=False, IsKey:=False, allowdbnull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
		hasdefaultvalue:=False, DefaultValue:=Nothing, isreadonly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' Leaves every field Nothing. That includes ReconciliationFlag, despite its recorded default
	''' of 0.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional and mostly share a type: seven are Nullable(Of Int32). Swapping,
	''' for example, enteredby and passedby, or createdby and lastmodifiedby, still compiles and
	''' silently stores the values in the wrong fields.
	''' </summary>
	Public Sub New(ByVal reconciliationtransactionid As Nullable(Of Int32), ByVal ledgerid As Nullable(Of Int32), ByVal reconciliationflag As Nullable(Of Boolean), ByVal verificationflag As Nullable(Of Boolean), ByVal reconciliationdate As Nullable(Of DateTime), ByVal enteredby As Nullable(Of Int32), ByVal passedby As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
		' The constructor writes the backing fields directly rather than going through the
		' properties. Any subclass override of a setter is therefore not run during construction.
		Me._ReconciliationTransactionId = reconciliationtransactionid
		Me._LedgerId = ledgerid
		Me._ReconciliationFlag = reconciliationflag
		Me._VerificationFlag = verificationflag
		Me._ReconciliationDate = reconciliationdate
		Me._EnteredBy = enteredby
		Me._PassedBy = passedby
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		' After this, each field holds exactly the argument passed, Nothing included. Passing
		' Nothing for a non-null column such as LedgerId is accepted without error.
		Me._LastModifiedOn = lastmodifiedon
	End Sub

End Class
End Namespace
