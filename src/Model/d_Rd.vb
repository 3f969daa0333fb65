' Holds one table row as a plain object with eighteen fields: seventeen Nullable value fields and
' one String, each exposed through an Overridable property. Each property's AdDbColumnInfo
' attribute records the matching column's name, database type, size, nullability and key role.
' Values come in through the full constructor, which copies every argument into its field in
' parameter order, or through the property setters one at a time, and go back out through the
' getters. No member validates, converts or compares a value against the attribute metadata; the
' attributes only describe the columns, and nothing in this class acts on them.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data


Namespace Model
''' <summary>
''' Instances share no state, and each one owns only its own fields. The class does not override
''' Equals, so two objects built from the same arguments are still different under Is or Equals,
''' which compare references.
''' </summary>
Public Class d_Rd

#Region " Constructors "

        ''' <summary>
        ''' Leaves every field at Nothing, and the String field at Nothing rather than an empty
        ''' string. The object stays that way until a setter runs, even for properties whose
        ''' attribute says AllowDbNull False.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Every argument is positional, and many share the type Nullable(Of Integer), Nullable(Of
        ''' Decimal) or Nullable(Of DateTime). Passing, for example, depositperiod where depositunit
        ''' belongs still compiles and silently stores each value in the other's field, so named
        ''' arguments are the safer way to call this.
        ''' </summary>
        Public Sub New(ByVal rdid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal installmentamount As System.Nullable(Of Decimal), ByVal depositunit As System.Nullable(Of Integer), ByVal depositperiod As System.Nullable(Of Integer), ByVal interestrate As System.Nullable(Of Decimal), ByVal installmentfreeqency As System.Nullable(Of Integer), ByVal lastinstallmentpaiddate As System.Nullable(Of DateTime), ByVal maturitydate As System.Nullable(Of DateTime), ByVal maturityamount As System.Nullable(Of Decimal), ByVal maturityintimation As System.String, ByVal transferaccountid As System.Nullable(Of Integer), ByVal extrainterestrate As System.Nullable(Of Decimal), ByVal schemecodeid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Stores the key from the argument even though its attribute marks the column as
            ' identity and read-only. The constructor can therefore carry a key read back from the
            ' table, or Nothing for a row that has none yet.
            Me._RdId = rdid
            Me._AccountId = accountid
            Me._InstallmentAmount = installmentamount
            Me._DepositUnit = depositunit
            Me._DepositPeriod = depositperiod
            Me._InterestRate = interestrate
            Me._InstallmentFreeqency = installmentfreeqency
            Me._LastInstallmentPaidDate = lastinstallmentpaiddate
            Me._MaturityDate = maturitydate
            Me._MaturityAmount = maturityamount
            ' Only this argument is a plain String, so Nothing and "" stay distinct here. Its
            ' column is char of size 1, so any value longer than one character does not match the
            ' column as described.
            Me._MaturityIntimation = maturityintimation
            Me._TransferAccountId = transferaccountid
            Me._ExtraInterestRate = extrainterestrate
            Me._SchemeCodeId = schemecodeid
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Backing field for the row key; Nothing means no key has been assigned to this object.
        ''' </summary>
        Private _RdId As System.Nullable(Of Integer)

        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and read-only,
        ''' with AllowDbNull False. The database is described as producing the value, yet the setter
        ''' below still accepts any value, including Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RdId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RdId() As System.Nullable(Of Integer)
            Get
                Return Me._RdId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Stores the value without checking it, so a caller can overwrite a key produced
                ' by the database. Any code that matches rows by this property then sees the new
                ' value.
                Me._RdId = Value
            End Set
        End Property

        Private _AccountId As System.Nullable(Of Integer)

        ''' <summary>
        ''' The attribute marks AccountId as a foreign key to the AccountId column of b_Account.
        ''' Nothing in this class checks that the referenced row exists; that would only be enforced
        ''' by the database, if at all.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return Me._AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._AccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the installment amount, held as Decimal.
        ''' </summary>
        Private _InstallmentAmount As System.Nullable(Of Decimal)

        ''' <summary>
        ''' The column type is money, which SQL Server stores with four decimal places. A Decimal
        ''' with more places, such as 125.123456, cannot keep all of them once stored there.
        ''' AllowDbNull False means the column rejects NULL even though this field can be Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InstallmentAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property InstallmentAmount() As System.Nullable(Of Decimal)
            Get
                Return Me._InstallmentAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._InstallmentAmount = Value
            End Set
        End Property

        Private _DepositUnit As System.Nullable(Of Integer)

        ''' <summary>
        ''' A plain int column with no range recorded in the attribute. The class accepts zero and
        ''' negative values as given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DepositUnit", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepositUnit() As System.Nullable(Of Integer)
            Get
                Return Me._DepositUnit
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._DepositUnit = Value
            End Set
        End Property

        Private _DepositPeriod As System.Nullable(Of Integer)

        ''' <summary>
        ''' Also a plain int column with no range; zero or negative values pass through unchanged,
        ''' and only the database or calling code can reject them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DepositPeriod", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DepositPeriod() As System.Nullable(Of Integer)
            Get
                Return Me._DepositPeriod
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._DepositPeriod = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the rate. Decimal keeps whatever scale the caller supplies, so 7.5 and
        ''' 7.50 are both held as given.
        ''' </summary>
        Private _InterestRate As System.Nullable(Of Decimal)

        ''' <summary>
        ''' numeric with precision 4 and scale 2 allows two digits before the point and two after.
        ''' For example, 7.25 fits and 99.99 is the largest positive value, while 100.00 needs five
        ''' digits and falls outside the column's range.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property InterestRate() As System.Nullable(Of Decimal)
            Get
                Return Me._InterestRate
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._InterestRate = Value
            End Set
        End Property

        Private _InstallmentFreeqency As System.Nullable(Of Integer)

        ''' <summary>
        ''' The property name, spelling included, matches the ColumnName string in the attribute.
        ''' Renaming the property alone leaves the attribute pointing at the existing column name.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="InstallmentFreeqency", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property InstallmentFreeqency() As System.Nullable(Of Integer)
            Get
                Return Me._InstallmentFreeqency
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._InstallmentFreeqency = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the date of the last installment. Nothing stands for no date at this
        ''' level, even though the column is described as not nullable.
        ''' </summary>
        Private _LastInstallmentPaidDate As System.Nullable(Of DateTime)

        ''' <summary>
        ''' datetime in SQL Server covers only years 1753 through 9999 and keeps about a
        ''' three-hundredth of a second. So DateTime.MinValue cannot be stored there, and finer
        ''' fractions of a second are lost on a round trip.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastInstallmentPaidDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastInstallmentPaidDate() As System.Nullable(Of DateTime)
            Get
                Return Me._LastInstallmentPaidDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._LastInstallmentPaidDate = Value
            End Set
        End Property

        Private _MaturityDate As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Same datetime limits as the previous date column. The class does not check this date
        ''' against LastInstallmentPaidDate or any other field.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="MaturityDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property MaturityDate() As System.Nullable(Of DateTime)
            Get
                Return Me._MaturityDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._MaturityDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the maturity amount. No member computes it from the installment
        ''' amount, period or rate, so it holds only what a caller sets.
        ''' </summary>
        Private _MaturityAmount As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Another money column with four decimal places and AllowDbNull False. Whatever sets this
        ''' value is responsible for its rounding.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="MaturityAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property MaturityAmount() As System.Nullable(Of Decimal)
            Get
                Return Me._MaturityAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._MaturityAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' The only reference-typed field, so it can be Nothing without a Nullable wrapper.
        ''' </summary>
        Private _MaturityIntimation As System.String

        ''' <summary>
        ''' char of size 1 holds exactly one character. AllowDbNull False together with the String
        ''' type means this object can hold Nothing or a longer string that the column description
        ''' does not allow.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="MaturityIntimation", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property MaturityIntimation() As System.String
            Get
                Return Me._MaturityIntimation
            End Get
            Set(ByVal Value As System.String)
                Me._MaturityIntimation = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for an account identifier used as a transfer target. Nothing is an
        ''' expected value here because the column allows NULL.
        ''' </summary>
        Private _TransferAccountId As System.Nullable(Of Integer)

        ''' <summary>
        ''' Unlike AccountId, this attribute sets IsForeignKey False and names no foreign-key table.
        ''' That is true even though its value is an integer identifier of the same type.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransferAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransferAccountId() As System.Nullable(Of Integer)
            Get
                Return Me._TransferAccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._TransferAccountId = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for an additional rate. Nothing is expected when the column holds NULL.
        ''' </summary>
        Private _ExtraInterestRate As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Same numeric precision 4 and scale 2 as InterestRate, so 99.99 is again the largest
        ''' positive value. Unlike InterestRate, this column allows NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ExtraInterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property ExtraInterestRate() As System.Nullable(Of Decimal)
            Get
                Return Me._ExtraInterestRate
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._ExtraInterestRate = Value
            End Set
        End Property

        ''' <summary>
        ''' The field name does not match the column it refers to in the other table; the attribute
        ''' below records that target column.
        ''' </summary>
        Private _SchemeCodeId As System.Nullable(Of Integer)

        ''' <summary>
        ''' The attribute marks a foreign key to the DepositSchemeId column of d_DepositScheme. The
        ''' local column is SchemeCodeId, so any join written from this metadata pairs these two
        ''' differently named columns.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SchemeCodeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DepositSchemeId", FkTableName:="d_DepositScheme", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property SchemeCodeId() As System.Nullable(Of Integer)
            Get
                Return Me._SchemeCodeId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._SchemeCodeId = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the identifier recorded in the CreatedBy column; its column allows
        ''' NULL.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' This and the three following audit columns all allow NULL. The class never fills any of
        ''' them by itself, so they stay Nothing unless a caller sets them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the creation time; it is not filled from the clock at construction.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Same datetime range and precision limits as the other date columns. AllowDbNull True
        ''' means Nothing maps to a NULL value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the identifier in the LastModifiedBy column. No setter on another
        ''' property updates it, so it changes only when assigned directly.
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' Nullable int column. The attribute records no foreign key for it, unlike AccountId and
        ''' SchemeCodeId.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the last modification time. Changing any other property leaves it
        ''' untouched.
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Nullable datetime with the same range limits. The class never compares it with
        ''' CreatedOn, so it may hold an earlier time than the creation time.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Plain assignment, like every setter in the class. Because every property is
                ' Overridable, a subclass can add checks or side effects here without changing
                ' callers.
                Me._LastModifiedOn = Value
            End Set
        End Property

#End Region

End Class
End Namespace
