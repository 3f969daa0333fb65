' Holds one loan interest history row as a set of nullable fields, each exposed through a
' pass-through property whose AdDbColumnInfo attribute records the matching column's name, type,
' size, precision, scale, nullability and key role. An instance is filled either one property at a
' time through the setters or all at once through the seventeen-argument constructor. Neither path
' adds validation, defaults or change tracking. The columns pair an account foreign key with
' several decimal rates, a from/to date range and created, modified and passed audit values.
' Nothing in the class keeps FromDate before ToDate or relates the rates to one another, so any
' such rule must live in the code that fills or reads these objects.
Imports Pelravia.Bank.Model

Namespace Model


    ''' <summary>
    ''' Whatever AdEntity supplies is inherited unchanged; this class adds only storage and column
    ''' metadata. Every property is Overridable, so a subclass can replace any getter or setter
    ''' without touching the backing fields.
    ''' </summary>
    Public Class c_LoanInterestHistory
        Inherits AdEntity

#Region " Constructors "

        ''' <summary>
        ''' Leaves every field Nothing, so each nullable property reports HasValue False and Remarks
        ''' is Nothing. That includes the columns whose attributes say AllowDbNull False
        ''' (LoanInteresHistoryId, AccountId, FromDate, InterestRate, ModificationDate), which stay
        ''' empty until a setter fills them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are stored by position in the same order as the fields. Several neighbours
        ''' share a type: interestrate and penalrate are both Decimal?, modifiedby and passedby are
        ''' both Integer?, and the last three are all Decimal?. Swapping two of these still compiles
        ''' and silently puts each value in the other's field. Any argument may be Nothing and
        ''' simply leaves that field empty.
        ''' </summary>
        Public Sub New(ByVal loanintereshistoryid As Integer?, ByVal accountid As Integer?, ByVal fromdate As Date?, ByVal interestrate As Decimal?, ByVal penalrate As Decimal?, ByVal todate As Date?, ByVal modificationdate As Date?, ByVal modifiedby As Integer?, ByVal passedby As Integer?, ByVal remarks As String, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?, ByVal penalinterestrateafterexpiry As Decimal?, ByVal unutilizedinteresttrate As Decimal?, ByVal penaliralllimit As Decimal?)
            _LoanInteresHistoryId = loanintereshistoryid
            _AccountId = accountid
            _FromDate = fromdate
            _InterestRate = interestrate
            _PenalRate = penalrate
            _ToDate = todate
            _ModificationDate = modificationdate
            _ModifiedBy = modifiedby
            _PassedBy = passedby
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _PenalInterestRateAfterExpiry = penalinterestrateafterexpiry
            _UnutilizedInteresttRate = unutilizedinteresttrate
            _PenalIRAllLimit = penaliralllimit
        End Sub

#End Region

#Region " Variables "

        ''' <summary>
        ''' Each value-type field is wrapped in Nullable, so a missing database value is kept as
        ''' Nothing rather than as a sentinel such as 0 or Date.MinValue, and HasValue tells the two
        ''' apart.
        ''' </summary>
        Private _LoanInteresHistoryId As Integer?
        Private _AccountId As Integer?
        Private _FromDate As Date?
        Private _InterestRate As Decimal?
        Private _PenalRate As Decimal?
        Private _ToDate As Date?
        Private _ModificationDate As Date?
        Private _ModifiedBy As Integer?
        Private _PassedBy As Integer?
        ''' <summary>
        ''' String is already a reference type, so Remarks needs no Nullable wrapper to hold
        ''' Nothing.
        ''' </summary>
        Private _Remarks As String
        Private _CreatedBy As Integer?
        Private _CreatedOn As Date?
        Private _LastModifiedBy As Integer?
        Private _LastModifiedOn As Date?
        Private _PenalInterestRateAfterExpiry As Decimal?
        Private _UnutilizedInteresttRate As Decimal?
        Private _PenalIRAllLimit As Decimal?

#End Region

#Region " Properties "

        ''' <summary>
        ''' The attribute marks this column as identity, auto-increment, primary key and read-only,
        ''' which describes the value as assigned by the database. The setter still accepts any
        ''' value, including Nothing, and a freshly constructed instance holds Nothing here until
        ''' one is assigned.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=False, ColumnDescription:=Nothing, ColumnName:="LoanInteresHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=True, IsReadOnly:=True, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanInteresHistoryId() As Integer?
            Get
                Return _LoanInteresHistoryId
            End Get
            Set(ByVal value As Integer?)
                _LoanInteresHistoryId = value
            End Set
        End Property

        ''' <summary>
        ''' The only column flagged as a foreign key, pointing at AccountId in b_Account. The
        ''' metadata says AllowDbNull False while the property type is Integer?, so an instance can
        ''' hold Nothing here even though the described column cannot.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=False, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, HasDefaultValue:=False, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Integer?
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Integer?)
                _AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' FromDate is declared not null, while ToDate below allows null. The metadata therefore
        ''' permits a row with a start but no end. Datetime precision 23 with scale 3 means three
        ''' fractional digits of seconds.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=False, ColumnDescription:=Nothing, ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DbType:=DbType.DateTime, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property FromDate() As Date?
            Get
                Return _FromDate
            End Get
            Set(ByVal value As Date?)
                _FromDate = value
            End Set
        End Property

        ''' <summary>
        ''' A numeric column with precision 15 and scale 2 holds at most 13 digits before the point
        ''' and 2 after. A .NET Decimal such as 12.345 carries more decimals than that scale, and
        ''' the property stores it as given.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=False, ColumnDescription:=Nothing, ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DbType:=DbType.Decimal, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=15, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property InterestRate() As Decimal?
            Get
                Return _InterestRate
            End Get
            Set(ByVal value As Decimal?)
                _InterestRate = value
            End Set
        End Property

        ''' <summary>
        ''' Same numeric(15,2) shape as InterestRate, but AllowDbNull True, so Nothing here matches
        ''' the column's own rule.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="PenalRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DbType:=DbType.Decimal, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=15, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property PenalRate() As Decimal?
            Get
                Return _PenalRate
            End Get
            Set(ByVal value As Decimal?)
                _PenalRate = value
            End Set
        End Property

        ''' <summary>
        ''' The only nullable date of the range pair; its metadata is otherwise identical to
        ''' FromDate.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DbType:=DbType.DateTime, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Date?
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Date?)
                _ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' Declared not null, unlike LastModifiedOn further down. The two dates are separate
        ''' columns, and the class does not copy one into the other.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=False, ColumnDescription:=Nothing, ColumnName:="ModificationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DbType:=DbType.DateTime, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ModificationDate() As Date?
            Get
                Return _ModificationDate
            End Get
            Set(ByVal value As Date?)
                _ModificationDate = value
            End Set
        End Property

        ''' <summary>
        ''' ModifiedBy and PassedBy are plain Int32 columns with IsForeignKey False, so unlike
        ''' AccountId their metadata names no referenced table.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="ModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ModifiedBy() As Integer?
            Get
                Return _ModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _ModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Same nullable int shape as ModifiedBy; the setter takes any Integer? without a range
        ''' check.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As Integer?
            Get
                Return _PassedBy
            End Get
            Set(ByVal value As Integer?)
                _PassedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Varchar column of size 1000. The setter neither trims nor checks length, so a longer
        ''' string stays in the object unchanged.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), DbType:=DbType.String, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and CreatedOn allow null and carry HasDefaultValue False, so nothing in this
        ''' metadata supplies a creation value; it stays Nothing unless set.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime shape as the other dates (precision 23, scale 3), nullable.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DbType:=DbType.DateTime, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Date?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Date?)
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedBy and LastModifiedOn mirror the created pair: nullable, no default, and no
        ''' link in this class to ModifiedBy or ModificationDate.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), DbType:=DbType.Int32, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), DbType:=DbType.DateTime, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Date?)
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Another numeric(15,2) rate with the same range as InterestRate and PenalRate, and
        ''' nullable.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="PenalInterestRateAfterExpiry", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DbType:=DbType.Decimal, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=15, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property PenalInterestRateAfterExpiry() As Decimal?
            Get
                Return _PenalInterestRateAfterExpiry
            End Get
            Set(ByVal value As Decimal?)
                _PenalInterestRateAfterExpiry = value
            End Set
        End Property

        ''' <summary>
        ''' Precision 5 and scale 2 give a far narrower range than the other rates, at most 999.99.
        ''' For example, 250.75 fits, but 1000.00 has four integer digits and exceeds it. ColumnSize
        ''' is still 17, so the precision, not the size, limits the range.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="UnutilizedInteresttRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DbType:=DbType.Decimal, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property UnutilizedInteresttRate() As Decimal?
            Get
                Return _UnutilizedInteresttRate
            End Get
            Set(ByVal value As Decimal?)
                _UnutilizedInteresttRate = value
            End Set
        End Property

        ''' <summary>
        ''' Precision 4 and scale 2 allow at most 99.99, the narrowest decimal here. For example,
        ''' 12.50 fits and 100.00 does not. The setter accepts either without checking.
        ''' </summary>
        <AdDbColumnInfo(AllowDbNull:=True, ColumnDescription:=Nothing, ColumnName:="PenalIRAllLimit", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), DbType:=DbType.Decimal, DefaultValue:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, HasDefaultValue:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property PenalIRAllLimit() As Decimal?
            Get
                Return _PenalIRAllLimit
            End Get
            Set(ByVal value As Decimal?)
                _PenalIRAllLimit = value
            End Set
        End Property

#End Region

    End Class


End Namespace
