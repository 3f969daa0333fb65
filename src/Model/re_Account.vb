Namespace Model
''' <summary>
''' Holds one account row: bank, branch, three address lines, account number and audit fields. Each
''' field is a private member exposed by a plain Overridable property, and each property carries an
''' AdDbColumnInfo attribute recording the column's name, DbType, size, nullability and key flags.
''' Integer? and Date? let a value that was never set be told apart from 0 or a real date.
''' </summary>
Public Class re_Account

        #Region "Variables"

        ''' <summary>
        ''' Nothing until assigned; the attribute on AccountId marks it as an identity, read-only
        ''' column, so its value is meant to come from the database rather than from the caller.
        ''' </summary>
        Private _AccountId As Integer?

        Private _BankName As String

        Private _BranchName As String

        Private _Address1 As String

        Private _Address2 As String

        Private _Address3 As String

        Private _AccountNumber As String

        ''' <summary>
        ''' CreatedBy and LastModifiedBy are nullable integers and CreatedOn and LastModifiedOn
        ''' nullable dates, so all four audit values may be Nothing.
        ''' </summary>
        Private _CreatedBy As Integer?

        Private _CreatedOn As Date?

        Private _LastModifiedBy As Integer?

        Private _LastModifiedOn As Date?

        #End Region

        #Region "Public Constructor"

        ''' <summary>
        ''' Leaves every field Nothing; values are then set one by one through the properties.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its matching field without any check. The arguments are
        ''' positional, so swapping two String arguments, such as bankname and branchname, still
        ''' compiles and stores them in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal accountid As Integer?, ByVal bankname As String, ByVal branchname As String, ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal accountnumber As String, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
            _AccountId = accountid
            _BankName = bankname
            _BranchName = branchname
            _Address1 = address1
            _Address2 = address2
            _Address3 = address3
            _AccountNumber = accountnumber
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        #End Region

        #Region "Public Properties"

        ''' <summary>
        ''' The attribute describes AccountId as an identity, auto-increment, read-only primary key
        ''' that disallows NULL. The property is still writable and accepts Nothing, so nothing in
        ''' this class enforces those flags.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Integer?
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Integer?)
                _AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' Marked AllowDbNull False with ColumnSize 200 and CoreDbType varchar. The setter checks
        ''' neither, so Nothing or a longer string is accepted here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BankName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property BankName() As String
            Get
                Return _BankName
            End Get
            Set(ByVal value As String)
                _BankName = value
            End Set
        End Property

        ''' <summary>
        ''' Has the same metadata as BankName except AllowDbNull True, so Nothing corresponds to a
        ''' NULL column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BranchName", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property BranchName() As String
            Get
                Return _BranchName
            End Get
            Set(ByVal value As String)
                _BranchName = value
            End Set
        End Property

        ''' <summary>
        ''' The three address columns share ColumnSize 4000 and AllowDbNull True; Address2 and
        ''' Address3 below repeat this metadata, changing only ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Address1() As String
            Get
                Return _Address1
            End Get
            Set(ByVal value As String)
                _Address1 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Address2() As String
            Get
                Return _Address2
            End Get
            Set(ByVal value As String)
                _Address2 = value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Address3() As String
            Get
                Return _Address3
            End Get
            Set(ByVal value As String)
                _Address3 = value
            End Set
        End Property

        ''' <summary>
        ''' Marked required (AllowDbNull False) with ColumnSize 100 and held as a String rather than
        ''' a number, so its characters are kept exactly as assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="AccountNumber", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property AccountNumber() As String
            Get
                Return _AccountNumber
            End Get
            Set(ByVal value As String)
                _AccountNumber = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull True matches the Integer? type, so Nothing stands for a NULL column value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Date? maps to a datetime column (DbType.DateTime, ColumnSize 8), and Nothing stands for
        ''' NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Date?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Date?)
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Carries the same metadata shape as CreatedBy, differing only in ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Carries the same metadata shape as CreatedOn, differing only in ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Date?)
                _LastModifiedOn = value
            End Set
        End Property


        #End Region


    End Class
End Namespace
