' Holds one appraisal status entry for a loan case. It links a committee, a loan case and an
' appraisal by their foreign-key ids, alongside a transaction date, remarks and audit fields. Each
' Overridable property only stores into and returns its nullable backing field, and each carries
' an AdDbColumnInfoAttribute describing its column. Instances are created empty and filled through
' the setters, or built at once with the constructor that takes every value in declaration order.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace Model

''' <summary>
''' The attribute on LoanCaseId does not mark it unique, so the column metadata allows several
''' entries to reference the same loan case.
''' </summary>
Public Class p_LoanCaseAppraisalStatus

#Region " Properties. "

    ''' <summary>
    ''' Identity, auto-increment, read-only primary key per its attribute. The value is Nothing
    ''' until set, and the setter does not enforce the read-only flag.
    ''' </summary>
    Private _LoanCaseAppraisalStatusId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="LoanCaseAppraisalStatusId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LoanCaseAppraisalStatusId() As System.Nullable(Of Int32)
        Get
            Return _LoanCaseAppraisalStatusId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            ' Accepts any value, including Nothing, in spite of the identity metadata.
            _LoanCaseAppraisalStatusId = Value
        End Set
    End Property

    ''' <summary>
    ''' Required foreign key to p_Committee.CommitteeId. The setter still accepts Nothing.
    ''' </summary>
    Private _CommitteeId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="CommitteeId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="CommitteeId", FkTableName:="p_Committee", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property CommitteeId() As System.Nullable(Of Int32)
        Get
            Return _CommitteeId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CommitteeId = Value
        End Set
    End Property

    ''' <summary>
    ''' Required foreign key to p_LoanCase.LoanCaseId, which is the identity key exposed by the
    ''' p_LoanCase class. A value here therefore matches a loan case that the database has already
    ''' numbered.
    ''' </summary>
    Private _LoanCaseId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="LoanCaseId", FkTableName:="p_LoanCase", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LoanCaseId() As System.Nullable(Of Int32)
        Get
            Return _LoanCaseId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LoanCaseId = Value
        End Set
    End Property

    ''' <summary>
    ''' Required foreign key to p_Appraisal.AppraisalId. All three foreign keys in this class are
    ''' declared non-null, unlike ScheduleId in p_LoanCase.
    ''' </summary>
    Private _AppraisalId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="AppraisalId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
    FkColumnName:="AppraisalId", FkTableName:="p_Appraisal", NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property AppraisalId() As System.Nullable(Of Int32)
        Get
            Return _AppraisalId
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _AppraisalId = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional datetime with no declared default. Nothing means no date was recorded.
    ''' </summary>
    Private _TransactionDate As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _TransactionDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional varchar(255). The length limit exists only in the column metadata, not in the
    ''' setter.
    ''' </summary>
    Private _Remarks As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, _
    ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Audit fields mirror those of p_LoanCase and are set only by callers.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike CreatedOn in p_LoanCase, this attribute declares no default value.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are independent nullable values. Nothing here keeps them
    ''' consistent with each other or with CreatedOn.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, _
    NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As System.Nullable(Of DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, _
    ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, _
    IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
    DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, _
    DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
    FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, _
    NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
    CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

#Region " Constructors. "

    ''' <summary>
    ''' Every field starts as Nothing, including the identity key.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' The four leading Nullable(Of Int32) ids share one type. Passing committeeid and loancaseid
    ''' in swapped positions compiles and stores each in the wrong field.
    ''' </summary>
    Sub New _
    ( _
        ByVal loancaseappraisalstatusid As System.Nullable(Of Int32), _
        ByVal committeeid As System.Nullable(Of Int32), _
        ByVal loancaseid As System.Nullable(Of Int32), _
        ByVal appraisalid As System.Nullable(Of Int32), _
        ByVal transactiondate As System.Nullable(Of DateTime), _
        ByVal remarks As String, _
        ByVal createdby As System.Nullable(Of Int32), _
        ByVal createdon As System.Nullable(Of DateTime), _
        ByVal lastmodifiedby As System.Nullable(Of Int32), _
        ByVal lastmodifiedon As System.Nullable(Of DateTime) _
    )
        ' Writes the backing fields directly, so any setter overridden in a subclass is bypassed.
        Me._LoanCaseAppraisalStatusId = loancaseappraisalstatusid
        Me._CommitteeId = committeeid
        Me._LoanCaseId = loancaseid
        Me._AppraisalId = appraisalid
        Me._TransactionDate = transactiondate
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

End Class

End Namespace
