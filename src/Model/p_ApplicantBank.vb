' Holds one applicant's bank account record as a plain data object. Each value sits in a private
' field behind an overridable property that does no checks or conversions. Every property carries
' an AdDbColumnInfo attribute describing its matching column: name, database type, size,
' nullability, and key and identity flags. Code that reads those attributes can map the object to
' a row without its own column list. Instances come from the empty constructor, which leaves every
' field Nothing, or from the ten-argument constructor, which fills all fields at once; nothing
' here touches a database or enforces the described limits.
Imports Pelravia.Bank.Model
Namespace Model
Public Class p_ApplicantBank
    ''' <summary>
    ''' Nullable, so a new object can stand for a row whose identity value has not been generated
    ''' yet; it stays Nothing until assigned.
    ''' </summary>
    Private _ApplicantBankId As System.Nullable(Of Int32)
    Private _ApplicantId As System.Nullable(Of Int32)
    Private _BankName As String
    Private _AccountNo As String
    Private _AccountType As String
    Private _Remarks As String
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Leaves every field Nothing, so unset values read back as Nothing rather than 0 or an empty
    ''' string; suits callers that fill properties one at a time.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub


    ''' <summary>
    ''' Arguments are positional and several share a type (four Int32? and four String), so swapping
    ''' two of them, e.g. accountno and accounttype, still compiles and stores each value in the
    ''' other's field; keep call sites in this exact order.
    ''' </summary>
    Public Sub New(ByVal applicantbankid As System.Nullable(Of Int32), ByVal applicantid As System.Nullable(Of Int32), ByVal bankname As String, ByVal accountno As String, ByVal accounttype As String, ByVal remarks As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        MyBase.New
        Me._ApplicantBankId = applicantbankid
        Me._ApplicantId = applicantid
        Me._BankName = bankname
        Me._AccountNo = accountno
        Me._AccountType = accounttype
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, yet
    ''' the setter accepts any value; the attribute only describes the column and this property
    ''' enforces none of it.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ApplicantBankId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,DataType:=GetType(Int32),IsPrimaryKey:=True,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=True,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property ApplicantBankId() As System.Nullable(Of Int32)
        Get
            Return _ApplicantBankId
        End Get
        Set
            _ApplicantBankId = Value
        End Set
    End Property

    ''' <summary>
    ''' Described as a non-null foreign key to ApplicantId in p_Applicant, while the property type
    ''' allows Nothing; a caller has to set it before the object stands for a complete row.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="ApplicantId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),FkColumnName:="ApplicantId",FkTableName:="p_Applicant")>  _
    Public Overridable Property ApplicantId() As System.Nullable(Of Int32)
        Get
            Return _ApplicantId
        End Get
        Set
            _ApplicantId = Value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 255 describes the column width only; the setter stores longer strings unchanged,
    ''' so any length check has to happen before saving.
    ''' </summary>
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
    ''' Kept as a String sized up to 100 characters per the metadata, so leading zeros and
    ''' separators in an account number survive exactly as entered.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="varchar", DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="AccountNo",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))>  _
    Public Overridable Property AccountNo() As String
        Get
            Return _AccountNo
        End Get
        Set
            _AccountNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Free text with no list of allowed values here; whatever string is set is what the column
    ''' would receive.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="varchar", DbType:=System.Data.DbType.String,ColumnDescription:="",ColumnName:="AccountType",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))>  _
    Public Overridable Property AccountType() As String
        Get
            Return _AccountType
        End Get
        Set
            _AccountType = Value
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

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain Int32? values whose metadata shows no link to another
    ''' table (IsForeignKey False).
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="int", DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Only this column is flagged with a database default (HasDefaultValue True); the property
    ''' itself still starts as Nothing and supplies no default of its own.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=True,DefaultValue:=0,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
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

    ''' <summary>
    ''' Paired with LastModifiedBy; no getter or setter here updates these audit fields
    ''' automatically, so whoever saves a change must set both.
    ''' </summary>
    <AdDbColumnInfo(CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataType:=GetType(System.DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))>  _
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
