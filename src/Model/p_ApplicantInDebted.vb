Namespace Model
''' <summary>
''' One debt that an applicant owes to a bank (table p_ApplicantInDebted). Each property's
''' AdDbColumnInfo attribute gives the column name, type, size and nullability that the data layer
''' reads.
''' </summary>
Public Class p_ApplicantInDebted
    Private _ApplicantInDebtedId As System.Nullable(Of Int32)
    Private _ApplicantId As System.Nullable(Of Int32)
    Private _BankName As String
    Private _Amount As System.Nullable(Of Int32)
    Private _LoanPurposeId As System.Nullable(Of Int32)
    Private _AmountPaid As System.Nullable(Of Int32)
    Private _Tenor As System.Nullable(Of Int32)
    Private _ApprovalDate As System.Nullable(Of DateTime)
    Private _RepaymentDate As System.Nullable(Of DateTime)
    Private _ExpiryDate As System.Nullable(Of DateTime)
    Private _SecurityDetails As String
    Private _Remarks As String
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Leaves every field Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub


    ''' <summary>
    ''' Arguments are positional, in the order of the fields above.
    ''' </summary>
    Public Sub New(ByVal applicantindebtedid As System.Nullable(Of Int32), ByVal applicantid As System.Nullable(Of Int32), ByVal bankname As String, ByVal amount As System.Nullable(Of Int32), ByVal loanpurposeid As System.Nullable(Of Int32), ByVal amountpaid As System.Nullable(Of Int32), ByVal tenor As System.Nullable(Of Int32), ByVal approvaldate As System.Nullable(Of DateTime), ByVal repaymentdate As System.Nullable(Of DateTime), ByVal expirydate As System.Nullable(Of DateTime), ByVal securitydetails As String, ByVal remarks As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        MyBase.New
        Me._ApplicantInDebtedId = applicantindebtedid
        Me._ApplicantId = applicantid
        Me._BankName = bankname
        Me._Amount = amount
        Me._LoanPurposeId = loanpurposeid
        Me._AmountPaid = amountpaid
        Me._Tenor = tenor
        Me._ApprovalDate = approvaldate
        Me._RepaymentDate = repaymentdate
        Me._ExpiryDate = expirydate
        Me._SecurityDetails = securitydetails
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Identity, auto-increment and read-only key. The database assigns the value on Insert,
    ''' which returns it.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ApplicantInDebtedId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,DataType:=GetType(Int32),IsPrimaryKey:=True,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=True,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property ApplicantInDebtedId() As System.Nullable(Of Int32)
        Get
            Return _ApplicantInDebtedId
        End Get
        Set
            _ApplicantInDebtedId = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ApplicantId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property ApplicantId() As System.Nullable(Of Int32)
        Get
            Return _ApplicantId
        End Get
        Set
            _ApplicantId = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="varchar", DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="BankName",ColumnOrdinal:=0,ColumnSize:=255,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))>  _
    Public Overridable Property BankName() As String
        Get
            Return _BankName
        End Get
        Set
            _BankName = Value
        End Set
    End Property

    ''' <summary>
    ''' Amounts are whole numbers here: the data layer sends and reads them as Int32.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="Amount",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property Amount() As System.Nullable(Of Int32)
        Get
            Return _Amount
        End Get
        Set
            _Amount = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LoanPurposeId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property LoanPurposeId() As System.Nullable(Of Int32)
        Get
            Return _LoanPurposeId
        End Get
        Set
            _LoanPurposeId = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AmountPaid",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property AmountPaid() As System.Nullable(Of Int32)
        Get
            Return _AmountPaid
        End Get
        Set
            _AmountPaid = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="Tenor",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property Tenor() As System.Nullable(Of Int32)
        Get
            Return _Tenor
        End Get
        Set
            _Tenor = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="ApprovalDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
    Public Overridable Property ApprovalDate() As System.Nullable(Of DateTime)
        Get
            Return _ApprovalDate
        End Get
        Set
            _ApprovalDate = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="RepaymentDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
    Public Overridable Property RepaymentDate() As System.Nullable(Of DateTime)
        Get
            Return _RepaymentDate
        End Get
        Set
            _RepaymentDate = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="ExpiryDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
    Public Overridable Property ExpiryDate() As System.Nullable(Of DateTime)
        Get
            Return _ExpiryDate
        End Get
        Set
            _ExpiryDate = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="varchar", DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="SecurityDetails",ColumnOrdinal:=0,ColumnSize:=255,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))>  _
    Public Overridable Property SecurityDetails() As String
        Get
            Return _SecurityDetails
        End Get
        Set
            _SecurityDetails = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="varchar", DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="Remarks",ColumnOrdinal:=0,ColumnSize:=255,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))>  _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set
            _Remarks = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set
            _LastModifiedBy = Value
        End Set
    End Property

    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set
            _LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
