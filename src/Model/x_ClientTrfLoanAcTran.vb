' Holds one row of the x_ClientTrfLoanAcTran table as an object derived from AdEntity, with
' sixteen private Nullable fields behind sixteen Overridable properties. Each property carries
' AdDbColumnInfoAttribute metadata giving its column name, database type, size, nullability and
' key flags. Values come in through the full constructor, which copies its arguments into the
' fields by position, or through the setters after the empty constructor; the getters return the
' fields unchanged. No member validates, converts or derives anything, so rules about amounts, ids
' or audit stamps must be applied by the code that fills or stores these objects.
Imports System
Imports AdDataAccessComponent

Namespace Model

    ''' <summary>
    ''' Every member shown is a field, a constructor or a pass-through property; because each
    ''' property is Overridable, a derived type can intercept reads and writes without changing this
    ''' class.
    ''' </summary>
    Public Class x_ClientTrfLoanAcTran
         Inherits AdEntity                  
      
         ''' <summary>
         ''' Starts as Nothing with the empty constructor; the property's metadata marks this column
         ''' as primary key, identity, auto-increment and read-only.
         ''' </summary>
         Private _ClientTrfLoanAcTranId As Nullable(Of Integer)

         Private _AgentId As Nullable(Of Integer)

         Private _LoanAccountId As Nullable(Of Integer)

         Private _AgentClientId As Nullable(Of Integer)

         ''' <summary>
         ''' This Boolean and the three Decimal fields below are stored independently, and nothing
         ''' in this class ties TransferAmount to IsTrfFullBal, LeaveMinBal or FixedAmount, so any
         ''' combination can be held, including all four as Nothing.
         ''' </summary>
         Private _IsTrfFullBal As Nullable(Of Boolean)

         Private _LeaveMinBal As Nullable(Of Decimal)

         Private _FixedAmount As Nullable(Of Decimal)

         Private _TransferAmount As Nullable(Of Decimal)

         ''' <summary>
         ''' EnteredBy, PassedBy, CreatedBy and LastModifiedBy hold Integer ids only; no related
         ''' objects are kept, so looking up what an id refers to is left to other code.
         ''' </summary>
         Private _EnteredBy As Nullable(Of Integer)

         Private _PassedBy As Nullable(Of Integer)

         ''' <summary>
         ''' PassedOn is kept apart from PassedBy, and the class does not require both to have a
         ''' value at the same time.
         ''' </summary>
         Private _PassedOn As Nullable(Of Date)

         Private _Source As Nullable(Of Integer)

         Private _CreatedBy As Nullable(Of Integer)

         Private _CreatedOn As Nullable(Of Date)

         Private _LastModifiedBy As Nullable(Of Integer)

         Private _LastModifiedOn As Nullable(Of Date)


         ''' <summary>
         ''' Leaves all sixteen fields as Nothing for callers that set properties one at a time;
         ''' AgentId, LoanAccountId and AgentClientId are declared AllowDbNull False in their
         ''' metadata, yet they stay Nothing here until set.
         ''' </summary>
         Public Sub New()

         End Sub
      
         
         ''' <summary>
         ''' Nine parameters are Integer? and three are Decimal?, so swapping two of the same type,
         ''' for example agentid and loanaccountid, still compiles and silently stores each value in
         ''' the other column; Nothing is accepted for every argument, and Nullable(Of DateTime) is
         ''' the same type as the Nullable(Of Date) fields.
         ''' </summary>
         Public Sub New( clienttrfloanactranid as Nullable(Of Integer),  agentid as Nullable(Of Integer),  loanaccountid as Nullable(Of Integer),  agentclientid as Nullable(Of Integer),  istrffullbal as Nullable(Of Boolean),  leaveminbal as Nullable(Of Decimal),  fixedamount as Nullable(Of Decimal),  transferamount as Nullable(Of Decimal),  enteredby as Nullable(Of Integer),  passedby as Nullable(Of Integer),  passedon as Nullable(Of DateTime),  source as Nullable(Of Integer),  createdby as Nullable(Of Integer),  createdon as Nullable(Of DateTime),  lastmodifiedby as Nullable(Of Integer),  lastmodifiedon as Nullable(Of DateTime) )
            ' The key is accepted as given even though its column is marked identity and
            ' read-only; the constructor checks none of its arguments.
            _ClientTrfLoanAcTranId = clienttrfloanactranid
            _AgentId = agentid
            _LoanAccountId = loanaccountid
            _AgentClientId = agentclientid
            _IsTrfFullBal = istrffullbal
            _LeaveMinBal = leaveminbal
            _FixedAmount = fixedamount
            _TransferAmount = transferamount
            _EnteredBy = enteredby
            _PassedBy = passedby
            _PassedOn = passedon
            _Source = source
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
         End Sub
         ''' <summary>
         ''' Metadata marks this as primary key, identity and auto-increment with AllowDbNull False
         ''' and IsReadOnly True, while the setter itself accepts any Integer or Nothing.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ClientTrfLoanAcTranId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=True, FkColumnName:="ClientTrfLoanAcTranId", FkTableName:="x_ClientTrfLoanAcTran", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property ClientTrfLoanAcTranId() As Nullable(Of Integer)
            Get
                Return (_ClientTrfLoanAcTranId)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ClientTrfLoanAcTranId = value
            End Set
         End Property
         
         ''' <summary>
         ''' AgentId, LoanAccountId and AgentClientId are the only non-key columns declared
         ''' AllowDbNull False; the Nullable property type does not enforce that, so the object can
         ''' hold Nothing here until something outside this class checks it.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AgentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property AgentId() As Nullable(Of Integer)
            Get
                Return (_AgentId)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _AgentId = value
            End Set
         End Property
         
         ''' <summary>
         ''' The setter stores the value unchanged and raises no change notification, so code
         ''' holding this object sees an update only when it reads the property again.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property LoanAccountId() As Nullable(Of Integer)
            Get
                Return (_LoanAccountId)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LoanAccountId = value
            End Set
         End Property
         
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AgentClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property AgentClientId() As Nullable(Of Integer)
            Get
                Return (_AgentClientId)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _AgentClientId = value
            End Set
         End Property
         
         ''' <summary>
         ''' Maps to a SQL bit column with AllowDbNull True, so three states are possible: True,
         ''' False and Nothing.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsTrfFullBal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
         Public Overridable Property IsTrfFullBal() As Nullable(Of Boolean)
            Get
                Return (_IsTrfFullBal)
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsTrfFullBal = value
            End Set
         End Property
         
         ''' <summary>
         ''' SQL Server money keeps four decimal places, so a value such as 10.123456 set here
         ''' cannot be stored with all its digits, while the Decimal field itself keeps them.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="LeaveMinBal", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
         Public Overridable Property LeaveMinBal() As Nullable(Of Decimal)
            Get
                Return (_LeaveMinBal)
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _LeaveMinBal = value
            End Set
         End Property
         
         ''' <summary>
         ''' Accepts any Decimal, including negatives and values beyond the money range; no bounds
         ''' are checked in this class.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="FixedAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
         Public Overridable Property FixedAmount() As Nullable(Of Decimal)
            Get
                Return (_FixedAmount)
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _FixedAmount = value
            End Set
         End Property
         
         ''' <summary>
         ''' Stored exactly as given; the class computes nothing from IsTrfFullBal, LeaveMinBal or
         ''' FixedAmount, so if this amount depends on them, the caller must work it out and set it.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TransferAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
         Public Overridable Property TransferAmount() As Nullable(Of Decimal)
            Get
                Return (_TransferAmount)
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TransferAmount = value
            End Set
         End Property
         
         ''' <summary>
         ''' Uses the same Int32 mapping as the key columns but allows NULL, so Nothing is a valid
         ''' state for a row object.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property EnteredBy() As Nullable(Of Integer)
            Get
                Return (_EnteredBy)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _EnteredBy = value
            End Set
         End Property
         
         ''' <summary>
         ''' Nullable, so an object can exist with no value here; changing this property does not
         ''' set or clear PassedOn.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property PassedBy() As Nullable(Of Integer)
            Get
                Return (_PassedBy)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PassedBy = value
            End Set
         End Property
         
         ''' <summary>
         ''' SQL Server datetime has a narrower range and about three-millisecond precision compared
         ''' with .NET Date (the metadata shows scale 3), so Date.MinValue cannot be stored and
         ''' finer ticks are rounded when written.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="PassedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
         Public Overridable Property PassedOn() As Nullable(Of Date)
            Get
                Return (_PassedOn)
            End Get
            Set(ByVal value As Nullable(Of Date))
                _PassedOn = value
            End Set
         End Property
         
         ''' <summary>
         ''' Holds a raw Integer with no enumeration or range applied, so any Int32 or Nothing is
         ''' accepted.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Source", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property Source() As Nullable(Of Integer)
            Get
                Return (_Source)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Source = value
            End Set
         End Property
         
         ''' <summary>
         ''' The audit properties from here on are plain settable values; nothing in this class
         ''' stamps them, so CreatedBy and CreatedOn stay Nothing unless something sets them.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return (_CreatedBy)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
         End Property
         
         ''' <summary>
         ''' Has the same datetime limits as PassedOn; the column records no time zone, so a Date's
         ''' Kind is not part of what the column holds.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
         Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return (_CreatedOn)
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set
         End Property
         
         ''' <summary>
         ''' Kept apart from CreatedBy; setting one does not touch the other, so the two can
         ''' disagree if only one is set.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
         Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return (_LastModifiedBy)
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
         End Property
         
         ''' <summary>
         ''' This is the last column in both field order and constructor order; adding a column
         ''' means adding a field, a constructor parameter and its assignment, and a matching
         ''' attributed property together.
         ''' </summary>
         <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
         Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return (_LastModifiedOn)
            End Get
            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set
         End Property
      End Class

End Namespace
