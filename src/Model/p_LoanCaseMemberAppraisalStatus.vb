' Holds the values of one loan case member appraisal status record as plain nullable fields, with
' no logic beyond storing and returning them. Each public property reads or writes one private
' field. Each also carries an AdDbColumnInfo attribute describing the matching database column:
' its name, DbType, size, nullability, and key and foreign-key targets. This class never reads
' those attributes. Objects are filled either through the twelve-argument constructor or through
' the setters, in any order.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model

''' <summary>
''' Members are Overridable, so a derived type can intercept any get or set. The class itself adds
''' no validation, defaulting or change tracking.
''' </summary>
Public Class p_LoanCaseMemberAppraisalStatus
#Region "Declarations"
    ''' <summary>
    ''' The parameterless constructor leaves this as Nothing, so a new object carries no key until
    ''' one is assigned.
    ''' </summary>
    Private _LoanCaseMemberAppraisalStatusId As Nullable(Of Int32)
    ''' <summary>
    ''' These four ids name rows in other tables, as the foreign-key attributes on their properties
    ''' show. They are Nullable here although their columns are declared non-null, so Nothing is a
    ''' possible in-memory state that a stored row cannot hold.
    ''' </summary>
    Private _CommitteeMemberId As Nullable(Of Int32)
    Private _CommitteeId As Nullable(Of Int32)
    Private _LoanCaseId As Nullable(Of Int32)
    Private _AppraisalId As Nullable(Of Int32)
    ''' <summary>
    ''' Nullable, so a missing date stays Nothing instead of DateTime.MinValue.
    ''' </summary>
    Private _TransactionDate As Nullable(Of DateTime)
    ''' <summary>
    ''' As a reference type its absent state is Nothing, and an empty string is a distinct value.
    ''' </summary>
    Private _Remarks As String
    ''' <summary>
    ''' Audit fields record who created and last changed the row, and when. Nothing here sets them
    ''' automatically; whatever the caller assigns is kept.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Int32)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Int32)
    Private _LastModifiedOn As Nullable(Of DateTime)
    ''' <summary>
    ''' Optional link to an employee row; unlike the other four ids, its column allows null.
    ''' </summary>
    Private _EmployeeId As Nullable(Of Int32)
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Leaves every field at Nothing, for callers that fill properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes every column value in field order and stores each argument unchanged, so passing
    ''' Nothing gives that field the same state the parameterless constructor would. Most arguments
    ''' share the type Nullable(Of Int32), so swapping two ids compiles without complaint; keep the
    ''' order exact.
    ''' </summary>
    Public Sub New _
        ( _
            ByVal loancasememberappraisalstatusid As Nullable(Of Int32), _
            ByVal committeememberid As Nullable(Of Int32), _
            ByVal committeeid As Nullable(Of Int32), _
            ByVal loancaseid As Nullable(Of Int32), _
            ByVal appraisalid As Nullable(Of Int32), _
            ByVal transactiondate As Nullable(Of DateTime), _
            ByVal remarks As String, _
            ByVal createdby As Nullable(Of Int32), _
            ByVal createdon As Nullable(Of DateTime), _
            ByVal lastmodifiedby As Nullable(Of Int32), _
            ByVal lastmodifiedon As Nullable(Of DateTime), _
            ByVal employeeid As Nullable(Of Int32) _
         )
        ' VB names are case-insensitive, so inside this constructor a name like loancaseid
        ' resolves to the parameter, not the LoanCaseId property. Assigning the underscore fields
        ' avoids that clash and also bypasses any overriding setter in a derived type.
        _LoanCaseMemberAppraisalStatusId = loancasememberappraisalstatusid
        _CommitteeMemberId = committeememberid
        _CommitteeId = committeeid
        _LoanCaseId = loancaseid
        _AppraisalId = appraisalid
        _TransactionDate = transactiondate
        _Remarks = remarks
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _EmployeeId = employeeid
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Marks the column as identity, auto-increment, primary key and read-only. The setter still
    ''' accepts any value, so these flags describe the table rather than restrict this object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseMemberAppraisalStatusId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=True, IsIdentity:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property LoanCaseMemberAppraisalStatusId() As Nullable(Of Int32)
        Get
            Return _LoanCaseMemberAppraisalStatusId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LoanCaseMemberAppraisalStatusId = Value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to CommitteeMemberId in p_CommitteeMember, with AllowDbNull False. The property
    ''' type still allows Nothing, so a row built from this object needs a real id here to satisfy
    ''' the column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeMemberId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="p_CommitteeMember", FkColumnName:="CommitteeMemberId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property CommitteeMemberId() As Nullable(Of Int32)
        Get
            Return _CommitteeMemberId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CommitteeMemberId = Value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as CommitteeMemberId: a non-null foreign key into p_Committee.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="p_Committee", FkColumnName:="CommitteeId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property CommitteeId() As Nullable(Of Int32)
        Get
            Return _CommitteeId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CommitteeId = Value
        End Set
    End Property
    ''' <summary>
    ''' Non-null foreign key into p_LoanCase. Nothing in this class checks that the id exists there.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="p_LoanCase", FkColumnName:="LoanCaseId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property LoanCaseId() As Nullable(Of Int32)
        Get
            Return _LoanCaseId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LoanCaseId = Value
        End Set
    End Property
    ''' <summary>
    ''' Non-null foreign key into p_Appraisal, handled the same way as the other required ids.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="p_Appraisal", FkColumnName:="AppraisalId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property AppraisalId() As Nullable(Of Int32)
        Get
            Return _AppraisalId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _AppraisalId = Value
        End Set
    End Property
    ''' <summary>
    ''' SQL datetime (precision 23, scale 3) has a narrower date range than .NET DateTime and rounds
    ''' fractional seconds. A value written and read back may therefore differ slightly from the one
    ''' set here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
    Public Overridable Property TransactionDate() As Nullable(Of DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _TransactionDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared as varchar of size 255. The setter neither truncates nor checks length, so a longer
    ''' string is kept as is.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain ints with no foreign-key entry, unlike EmployeeId, so
    ''' this metadata does not tie them to any table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _CreatedBy = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            _LastModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Like CreatedOn, this is a nullable datetime column. The class never compares the two, so
    ''' keeping LastModifiedOn at or after CreatedOn is left to the caller.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkTableName:=Nothing, FkColumnName:=Nothing, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' The only foreign key here whose column allows null. It points at h_Employee, while the other
    ''' four point at p_ tables.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="h_Employee", FkColumnName:="EmployeeId", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")> _
    Public Overridable Property EmployeeId() As Nullable(Of Int32)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            ' Assigning Nothing clears the link; any other value is stored without checking that
            ' the employee exists.
            _EmployeeId = Value
        End Set
    End Property
#End Region
End Class
End Namespace
