' Holds one row of lien data as a plain property bag. Each private field backs one public
' property, and each property carries an AdDbColumnInfoAttribute that records the column name,
' database type, size, nullability and key flags for that value. Values enter either through the
' full constructor, which copies each argument into its field, or through the property setters
' after the parameterless constructor. No member validates, converts or computes anything, so the
' only rules about the data are in the attribute metadata, which code outside this class has to
' read. LoanAccountId and DepositAccountId are both declared as foreign keys to AccountId in
' b_Account.
Imports Pelravia.Framework

Namespace Model

''' <summary>
''' Every property is Overridable, so a derived type can step into reads and writes. The class
''' itself adds no behavior beyond storing values.
''' </summary>
Public Class c_FdLienInfo
    Inherits AdEntity
 #Region "Fields"

    ''' <summary>
    ''' Every value-type field is Nullable and Remarks is a String, so a new instance reports
    ''' Nothing for each column until something assigns it. Nothing here looks the same as a NULL
    ''' read back from the table.
    ''' </summary>
    Private _FdLienInfoId As Nullable(Of Integer)
	
	Private _LoanAccountId As Nullable(Of Integer)
	
	''' <summary>
	''' The column behind this field declares AllowDbNull False, while LoanAccountId's allows NULL.
	''' An instance can therefore hold a deposit account with no loan account, but the metadata
	''' forbids the reverse.
	''' </summary>
	Private _DepositAccountId As Nullable(Of Integer)
	
	Private _FromDate As Nullable(Of DateTime)
	
	Private _Remarks As String
	
	Private _EnteredBy As Nullable(Of Integer)
	
	Private _PassedBy As Nullable(Of Integer)
	
	Private _TransactionDate As Nullable(Of DateTime)
	
	''' <summary>
	''' Nullable(Of Decimal) can carry more decimal places than the money column behind LienAmount
	''' keeps.
	''' </summary>
	Private _LienAmount As Nullable(Of Decimal)
	
	Private _IsActive As Nullable(Of Boolean)
	
	Private _CreatedBy As Nullable(Of Integer)
	
	Private _CreatedOn As Nullable(Of DateTime)
	
	Private _LastModifiedBy As Nullable(Of Integer)
	
	Private _LastModifiedOn As Nullable(Of DateTime)
	
	Private _IsConsideredForInterestRate As Nullable(Of Boolean)
	
	Private _AgentClientId As Nullable(Of Integer)
	
	''' <summary>
	''' The misspelling is part of the column name too: ColumnName:="LeinType" is a separate string
	''' from the property name. Renaming one without the other breaks the mapping.
	''' </summary>
	Private _LeinType As Nullable(Of Integer)
	
	Private _LienForId As Nullable(Of Integer)
	
 #End Region
	
 #Region "Constructors"

    ''' <summary>
    ''' Leaves every field Nothing, including those whose columns declare AllowDbNull False:
    ''' DepositAccountId, FromDate, Remarks, EnteredBy, LienAmount and IsActive. A caller using this
    ''' constructor has to set those through the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parameters are positional and follow the field order. Many neighbours share the type
    ''' Nullable(Of Integer), so swapping two of them still compiles and stores each value in the
    ''' wrong column. For example, passing 7 and 3 for loanaccountid and depositaccountid in
    ''' reversed order makes DepositAccountId 7 with no error. Named arguments guard against this.
    ''' </summary>
    Public Sub New(ByVal fdlieninfoid As Nullable(Of Integer) _
	, ByVal loanaccountid As Nullable(Of Integer) _
	, ByVal depositaccountid As Nullable(Of Integer) _
	, ByVal fromdate As Nullable(Of DateTime) _
	, ByVal remarks As String _
	, ByVal enteredby As Nullable(Of Integer) _
	, ByVal passedby As Nullable(Of Integer) _
	, ByVal transactiondate As Nullable(Of DateTime) _
	, ByVal lienamount As Nullable(Of Decimal) _
	, ByVal isactive As Nullable(Of Boolean) _
	, ByVal createdby As Nullable(Of Integer) _
	, ByVal createdon As Nullable(Of DateTime) _
	, ByVal lastmodifiedby As Nullable(Of Integer) _
	, ByVal lastmodifiedon As Nullable(Of DateTime) _
	, ByVal isconsideredforinterestrate As Nullable(Of Boolean) _
	, ByVal agentclientid As Nullable(Of Integer) _
	, ByVal leintype As Nullable(Of Integer) _
	, ByVal lienforid As Nullable(Of Integer) _
	)

		' Each argument is stored exactly as given, with no range, length or null check. A Nothing
		' argument leaves that column unset just as the parameterless constructor would.
		Me._FdLienInfoId = fdlieninfoid
		Me._LoanAccountId = loanaccountid
		Me._DepositAccountId = depositaccountid
		Me._FromDate = fromdate
		Me._Remarks = remarks
		Me._EnteredBy = enteredby
		Me._PassedBy = passedby
		Me._TransactionDate = transactiondate
		Me._LienAmount = lienamount
		Me._IsActive = isactive
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._IsConsideredForInterestRate = isconsideredforinterestrate
		Me._AgentClientId = agentclientid
		Me._LeinType = leintype
		Me._LienForId = lienforid
	End Sub
#End Region	

 #Region "Public Properties"

    ''' <summary>
    ''' IsIdentity, IsAutoIncrement, IsPrimaryKey and IsReadOnly are all True, so the key value is
    ''' marked as supplied by the database. The setter still accepts any value; the attribute is the
    ''' only marker that this column is read-only.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="FdLienInfoId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property FdLienInfoId() As Nullable(Of Integer)
        Get
            ' The getter and setter pass straight through to the field, and every property below
            ' follows the same pattern with no checks or side effects.
            Return Me._FdLienInfoId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._FdLienInfoId = value
        End Set
    End Property

	''' <summary>
	''' AllowDbNull is True and IsForeignKey is True with FkTableName b_Account and FkColumnName
	''' AccountId, so a Nothing value is allowed here. When set, the value refers to an AccountId
	''' row.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LoanAccountId() As Nullable(Of Integer)
		Get
			Return Me._LoanAccountId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LoanAccountId = value
		End Set
	End Property

	''' <summary>
	''' This column points at the same b_Account.AccountId as LoanAccountId, but with AllowDbNull
	''' False. Nothing here conflicts with the column metadata even though the property type accepts
	''' it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="DepositAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property DepositAccountId() As Nullable(Of Integer)
		Get
			Return Me._DepositAccountId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._DepositAccountId = value
		End Set
	End Property

	''' <summary>
	''' This is a SQL Server datetime column declared not null. DateTime.MinValue, the default of an
	''' unset DateTime, lies outside the range that SQL Server's datetime type can store, so a real
	''' date is needed here.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property FromDate() As Nullable(Of DateTime)
		Get
			Return Me._FromDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._FromDate = value
		End Set
	End Property

	''' <summary>
	''' This is a varchar column of size 1000 with AllowDbNull False. The property itself accepts
	''' Nothing and strings of any length, so those limits hold only through the metadata. varchar
	''' is SQL Server's non-Unicode string type.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Remarks() As String
		Get
			Return Me._Remarks
		End Get
		Set(ByVal value As String)
			Me._Remarks = value
		End Set
	End Property

	''' <summary>
	''' This is a non-null int column with no foreign key declared, unlike the two account ids.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property EnteredBy() As Nullable(Of Integer)
		Get
			Return Me._EnteredBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._EnteredBy = value
		End Set
	End Property

	''' <summary>
	''' This is a nullable int column and the only nullable partner of EnteredBy. Neither carries
	''' foreign-key metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property PassedBy() As Nullable(Of Integer)
		Get
			Return Me._PassedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._PassedBy = value
		End Set
	End Property

	''' <summary>
	''' This column allows NULL, unlike FromDate, so an instance can carry a FromDate with no
	''' TransactionDate.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property TransactionDate() As Nullable(Of DateTime)
		Get
			Return Me._TransactionDate
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._TransactionDate = value
		End Set
	End Property

	''' <summary>
	''' The column is SQL Server money, shown by SqlMoney and CoreDbType "money", and that type
	''' keeps four decimal places. A Decimal such as 1250.123456 holds two more places than the
	''' column can store. AllowDbNull is False, so Nothing is outside the declared column rules.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LienAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
	Public Overridable Property LienAmount() As Nullable(Of Decimal)
		Get
			Return Me._LienAmount
		End Get
		Set(ByVal value As Nullable(Of Decimal))
			Me._LienAmount = value
		End Set
	End Property

	''' <summary>
	''' This is a non-null bit column. Nullable(Of Boolean) has three states (True, False and
	''' Nothing), while the column declares only two.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsActive() As Nullable(Of Boolean)
		Get
			Return Me._IsActive
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			Me._IsActive = value
		End Set
	End Property

	''' <summary>
	''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow NULL. Nothing in this
	''' class fills them, so they stay Nothing unless a caller or a derived type sets them.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As Nullable(Of Integer)
		Get
			Return Me._CreatedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' This is a nullable datetime. The same SQL Server datetime range applies as for FromDate
	''' whenever a value is present.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return Me._CreatedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._CreatedOn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
		Get
			Return Me._LastModifiedBy
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LastModifiedBy = value
		End Set
	End Property

	''' <summary>
	''' LastModifiedOn is assigned independently of CreatedOn. No code here keeps the two dates in
	''' order.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
		Get
			Return Me._LastModifiedOn
		End Get
		Set(ByVal value As Nullable(Of DateTime))
			Me._LastModifiedOn = value
		End Set
	End Property

	''' <summary>
	''' This is a nullable bit column, so Nothing, True and False are all accepted by both the
	''' property and the metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsConsideredForInterestRate", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsConsideredForInterestRate() As Nullable(Of Boolean)
		Get
			Return Me._IsConsideredForInterestRate
		End Get
		Set(ByVal value As Nullable(Of Boolean))
			Me._IsConsideredForInterestRate = value
		End Set
	End Property

	''' <summary>
	''' This is a nullable int column with IsForeignKey False, so no table link is declared for it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AgentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property AgentClientId() As Nullable(Of Integer)
		Get
			Return Me._AgentClientId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._AgentClientId = value
		End Set
	End Property

	''' <summary>
	''' This is a nullable int column with no foreign key. Its ColumnName string must keep the same
	''' spelling as the field and property.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LeinType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LeinType() As Nullable(Of Integer)
		Get
			Return Me._LeinType
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LeinType = value
		End Set
	End Property

	''' <summary>
	''' This is the last mapped column: a nullable int with no foreign key declared. All properties
	''' here share ColumnOrdinal 0, so their order cannot be taken from the attribute.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LienForId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LienForId() As Nullable(Of Integer)
		Get
			Return Me._LienForId
		End Get
		Set(ByVal value As Nullable(Of Integer))
			Me._LienForId = value
		End Set
	End Property
	
 #End Region	
End Class
End Namespace
