' Holds one row of the LoanCaseMemberStatus table as a plain data object: eleven nullable column
' values kept in private fields and exposed through pass-through properties. Each property carries
' an AdDbColumnInfoAttribute that records its column's name, database type, size, nullability and
' key or foreign-key links, so the column description sits next to the value it describes. An
' object is filled either all at once through the eleven-argument constructor or one value at a
' time through the setters after the empty constructor. No getter or setter checks, converts or
' copies a value, so the rules the attributes record are not enforced inside this class. Every
' property is Overridable, so a subclass can replace how any column value is stored or returned.
Imports System

Namespace Model
Public Class p_LoanCaseMemberStatus
#Region " Constructors "
#Region " Parameterless Constructor "
    ''' <summary>
    ''' Leaves every field at its default: each Nullable value has no value, and Remarks is Nothing,
    ''' until the setters assign them.
    ''' </summary>
    Public Sub New()
    End Sub 'New
#End Region

#Region " Parameterized Constructor "
    ''' <summary>
    ''' Takes one argument per column, in the same order as the property declarations below, and
    ''' stores each argument straight into its backing field without calling the Overridable
    ''' setters.
    ''' </summary>
    Public Sub New( _
                    ByVal loancasememberstatusid As System.Nullable(Of Int32), _
                    ByVal committeememberid As System.Nullable(Of Int32), _
                    ByVal loancaseflowid As System.Nullable(Of Int32), _
                    ByVal appraisalid As System.Nullable(Of Int32), _
                    ByVal transactiondate As System.Nullable(Of System.DateTime), _
                    ByVal remarks As String, _
                    ByVal createdby As System.Nullable(Of Int32), _
                    ByVal createdon As System.Nullable(Of System.DateTime), _
                    ByVal lastmodifiedby As System.Nullable(Of Int32), _
                    ByVal lastmodifiedon As System.Nullable(Of System.DateTime), _
                    ByVal employeeid As System.Nullable(Of Int32))
        ' VB name lookup ignores case, and inside the constructor a parameter shadows the class
        ' property of the same spelling. So LoanCaseMemberStatusId here reads the argument, not
        ' the property. If a parameter were renamed without also renaming this right-hand side,
        ' the name would bind to the property instead, which at this point still returns the
        ' field's default of Nothing.
        _LoanCaseMemberStatusId = LoanCaseMemberStatusId
        _CommitteeMemberId = CommitteeMemberId
        _LoanCaseFlowId = LoanCaseFlowId
        _AppraisalId = AppraisalId
        _TransactionDate = TransactionDate
        _Remarks = Remarks
        _CreatedBy = CreatedBy
        _CreatedOn = CreatedOn
        _LastModifiedBy = LastModifiedBy
        _LastModifiedOn = LastModifiedOn
        _EmployeeId = EmployeeId
    End Sub 'New
#End Region

#End Region

#Region " Class Property Declarations "
    ''' <summary>
    ''' Backing field for the table's primary key; it has no value on an object built with the empty
    ''' constructor until something assigns it.
    ''' </summary>
    Dim _LoanCaseMemberStatusId As System.Nullable(Of Int32)
    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only. The
    ''' setter below still accepts any value, so these flags describe the column and are not checked
    ''' here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseMemberStatusId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanCaseMemberStatusId() As System.Nullable(Of Int32)
        Get
            ' Returns the stored Nullable as is, so callers must test HasValue before reading
            ' Value.
            Return _LoanCaseMemberStatusId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LoanCaseMemberStatusId = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the committee member link; it can hold Nothing even though the column is
    ''' declared not-null.
    ''' </summary>
    Dim _CommitteeMemberId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Declares a not-null foreign key to CommitteeMemberId in p_CommitteeMember. The Nullable
    ''' property type still allows Nothing, so a value must be set before the row can satisfy that
    ''' column rule.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeMemberId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommitteeMemberId", FkTableName:="p_CommitteeMember", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CommitteeMemberId() As System.Nullable(Of Int32)
        Get
            Return _CommitteeMemberId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CommitteeMemberId = value
        End Set
    End Property

    Dim _LoanCaseFlowId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Foreign key to p_LoanCaseFlow with AllowDbNull True, so leaving this property as Nothing
    ''' matches the column definition.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LoanCaseFlowId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanCaseFlowId", FkTableName:="p_LoanCaseFlow", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanCaseFlowId() As System.Nullable(Of Int32)
        Get
            Return _LoanCaseFlowId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LoanCaseFlowId = value
        End Set
    End Property

    Dim _AppraisalId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Not-null foreign key to p_Appraisal; like CommitteeMemberId, it is one of the columns a
    ''' caller has to fill, since the type permits Nothing and the class does not check it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AppraisalId", FkTableName:="p_Appraisal", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AppraisalId() As System.Nullable(Of Int32)
        Get
            Return _AppraisalId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AppraisalId = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the transaction date; the value is kept exactly as assigned, with no
    ''' rounding to the column's datetime precision.
    ''' </summary>
    Dim _TransactionDate As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' Nullable datetime column with no default, so an object may carry no transaction date at all.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property TransactionDate() As System.Nullable(Of System.DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _TransactionDate = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other fields, this is a reference type, so its empty state is Nothing rather than
    ''' a Nullable without a value.
    ''' </summary>
    Dim _Remarks As String
    ''' <summary>
    ''' Describes a varchar column of size 255 that allows null. The setter stores a string of any
    ''' length, so a value of 300 characters is kept whole in the object, and any length limit must
    ''' be handled outside this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Dim _CreatedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' Records CreatedBy as a plain int with no foreign-key flag, unlike EmployeeId, so no
    ''' referenced table is named for it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the creation time; it is set only by the constructor or the setter, never
    ''' stamped automatically.
    ''' </summary>
    Dim _CreatedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' This is the only attribute in the class with HasDefaultValue True. The property itself
    ''' supplies no default, so an object left unset still returns a Nullable without a value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _CreatedOn = value
        End Set
    End Property

    Dim _LastModifiedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' Audit column for the last editor; it is an int with no foreign-key flag, matching CreatedBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the last edit time; changing any other property does not update it, so
    ''' callers assign it together with LastModifiedBy.
    ''' </summary>
    Dim _LastModifiedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' Nullable datetime column with no default, so a row that was never edited can keep this as
    ''' Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for the employee link, which has no value until it is assigned.
    ''' </summary>
    Dim _EmployeeId As System.Nullable(Of Int32)
    ''' <summary>
    ''' Nullable foreign key to EmployeeId in h_Employee. Besides CommitteeMemberId, LoanCaseFlowId
    ''' and AppraisalId, this is the only other column flagged as a foreign key, and the only one of
    ''' the four that points outside the p_ tables.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeId() As System.Nullable(Of Int32)
        Get
            Return _EmployeeId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _EmployeeId = value
        End Set
    End Property

#End Region
End Class
End Namespace
