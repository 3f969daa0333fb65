' Holds one row of a cash-in-hand ledger table as a plain data object, with one nullable field per
' column. Values arrive either all at once through the eleven-argument constructor or one at a
' time through the public properties, and leave only through the property getters. Each property
' carries an AdDbColumnInfoAttribute that describes its column (name, DbType, size, nullability,
' key, identity and foreign-key flags, precision and provider type), and this metadata can be read
' by reflection. The class itself does no validation, no calculation and no database access, so
' its setters store whatever they are given.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Common
Imports System

Namespace Model
    ''' <summary>
    ''' Every property is Overridable, so a derived class can change how a value is read or stored
    ''' without changing the column metadata declared here.
    ''' </summary>
    Public Class x_CashInHandLedger

        #Region "Constructors"


        ''' <summary>
        ''' Leaves every field as Nothing (HasValue False), so code can create an empty instance and
        ''' then fill in only the columns it has.
        ''' </summary>
        Public Sub New()
        End Sub
        
        ''' <summary>
        ''' Arguments are positional and several share a type, such as debitamount and creditamount
        ''' or createdby and lastmodifiedby, so swapping two of them compiles without error and
        ''' silently stores values in the wrong columns. Passing Nothing for any argument leaves
        ''' that column without a value.
        ''' </summary>
        Public Sub New(ByVal cashinhandledgerid As System.Nullable(Of System.Int32), ByVal orgelementid As System.Nullable(Of System.Int32), ByVal cashinhandledgerdate As System.Nullable(Of System.DateTime), ByVal openingbalance As System.Nullable(Of System.Decimal), ByVal debitamount As System.Nullable(Of System.Decimal), ByVal creditamount As System.Nullable(Of System.Decimal), ByVal closingbalance As System.Nullable(Of System.Decimal), ByVal createdby As System.Nullable(Of System.Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of System.Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
            ' Assigns the backing fields directly instead of going through the properties, so a
            ' setter overridden in a derived class is not called during construction.
            _CashInHandLedgerId = cashinhandledgerid
            _OrgElementId = orgelementid
            _CashInHandLedgerDate = cashinhandledgerdate
            _OpeningBalance = openingbalance
            _DebitAmount = debitamount
            _CreditAmount = creditamount
            _ClosingBalance = closingbalance
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        #End Region
        
        #Region "Public Properties"
        
        
        ''' <summary>
        ''' Marked as identity, auto-increment, primary key and read-only, with nulls disallowed.
        ''' The Nullable type still lets an instance carry no id, for example one built with the
        ''' parameterless constructor. ColumnOrdinal is 0 on every property in this class, so
        ''' ColumnName is the only value that tells the columns apart.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashInHandLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashInHandLedgerId() As System.Nullable(Of System.Int32)
            Get
                Return _CashInHandLedgerId
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                ' The setter is public even though the attribute declares the column read-only,
                ' because the attribute is only metadata and enforces nothing on assignment.
                _CashInHandLedgerId = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as a foreign key to OrgElementId in g_OrgElement and not nullable in the
        ''' database, yet the property accepts Nothing and nothing here checks that the referenced
        ''' row exists.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of System.Int32)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _OrgElementId = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Maps to a datetime column (precision 23, scale 3) that disallows nulls. The full
        ''' DateTime, including its time part, is stored unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CashInHandLedgerDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CashInHandLedgerDate() As System.Nullable(Of System.DateTime)
            Get
                Return _CashInHandLedgerDate
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                _CashInHandLedgerDate = Value
            End Set
        End Property
        
        ''' <summary>
        ''' The money column is exposed as a .NET Decimal with SqlMoney as the provider type. Nulls
        ''' are disallowed in the database, but the property itself still accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property OpeningBalance() As System.Nullable(Of System.Decimal)
            Get
                Return _OpeningBalance
            End Get
            Set(ByVal value As System.Nullable(Of System.Decimal))
                _OpeningBalance = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike OpeningBalance, this column allows nulls, so Nothing can represent a day with no
        ''' debit amount instead of requiring an explicit zero.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="DebitAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property DebitAmount() As System.Nullable(Of System.Decimal)
            Get
                Return _DebitAmount
            End Get
            Set(ByVal value As System.Nullable(Of System.Decimal))
                _DebitAmount = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Allows nulls in the same way as DebitAmount. Readers that add these amounts must handle
        ''' HasValue False, because Nullable arithmetic with Nothing yields Nothing rather than a
        ''' number.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="CreditAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property CreditAmount() As System.Nullable(Of System.Decimal)
            Get
                Return _CreditAmount
            End Get
            Set(ByVal value As System.Nullable(Of System.Decimal))
                _CreditAmount = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Marked read-only and nullable in the metadata. The class never derives it from
        ''' OpeningBalance, DebitAmount or CreditAmount, so it holds only what the constructor or
        ''' setter last stored, and a changed opening balance leaves it unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ClosingBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property ClosingBalance() As System.Nullable(Of System.Decimal)
            Get
                Return _ClosingBalance
            End Get
            Set(ByVal value As System.Nullable(Of System.Decimal))
                ' Accepts any value despite the read-only flag, because the attribute has no
                ' effect on assignment.
                _ClosingBalance = Value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the first of four nullable audit columns. None of them is filled in
        ''' automatically: they are not set on construction or modification unless a caller assigns
        ''' them.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _CreatedBy = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same datetime metadata as CashInHandLedgerDate but allows nulls, so a row can
        ''' lack a creation time.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                _CreatedOn = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as a plain Int32 with no foreign-key metadata, unlike OrgElementId, so the
        ''' attribute records no link to any user table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of System.Int32))
                _LastModifiedBy = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this does not touch CreatedOn or LastModifiedBy, because each audit value is
        ''' stored independently of the others.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, _
            AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

        #End Region
        
        #Region "Private Data Members"
        
        
        ''' <summary>
        ''' Backing fields begin as Nothing and are read and written only through the matching
        ''' property or the full constructor, with no other logic in between.
        ''' </summary>
        Private _CashInHandLedgerId As System.Nullable(Of System.Int32)
        
        Private _OrgElementId As System.Nullable(Of System.Int32)
        
        Private _CashInHandLedgerDate As System.Nullable(Of System.DateTime)
        
        Private _OpeningBalance As System.Nullable(Of System.Decimal)
        
        Private _DebitAmount As System.Nullable(Of System.Decimal)
        
        Private _CreditAmount As System.Nullable(Of System.Decimal)
        
        ''' <summary>
        ''' Nothing in the class keeps this field consistent with the opening, debit and credit
        ''' fields, so it can disagree with them.
        ''' </summary>
        Private _ClosingBalance As System.Nullable(Of System.Decimal)
        
        Private _CreatedBy As System.Nullable(Of System.Int32)
        
        Private _CreatedOn As System.Nullable(Of System.DateTime)
        
        Private _LastModifiedBy As System.Nullable(Of System.Int32)
        
        Private _LastModifiedOn As System.Nullable(Of System.DateTime)

        #End Region
        
    End Class

End Namespace
