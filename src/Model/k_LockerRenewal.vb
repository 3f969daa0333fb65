' Holds one locker renewal record as seven nullable values, one per database column, and does
' nothing beyond storing and returning them. Each value sits in a private field behind an
' Overridable property. Each property's AdDbColumnInfoAttribute records the column's name, type,
' size and key flags. A record can be built empty and filled property by property, or filled in
' one call through the seven-argument constructor, and no call order is required. Because every
' value is Nullable, a missing column value is Nothing rather than zero or a default date.
Namespace Model
Public Class k_LockerRenewal
    
    ''' <summary>
    ''' Stays Nothing under the parameterless constructor; no code here generates a key.
    ''' </summary>
    Private _LockerRenewalId As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Holds the id of the related k_LockerIssue row, as the attribute on LockerIssueId declares.
    ''' </summary>
    Private _LockerIssueId As System.Nullable(Of Integer)
    
    Private _RenewalDate As System.Nullable(Of Date)
    
    ''' <summary>
    ''' The two Integer audit fields hold ids and the two Date fields hold timestamps, and nothing
    ''' in this class fills them automatically.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    
    Private _CreatedOn As System.Nullable(Of Date)
    
    Private _LastModifyBy As System.Nullable(Of Integer)
    
    Private _LastModifiedOn As System.Nullable(Of Date)
    
    ''' <summary>
    ''' Leaves all seven fields Nothing, so a new record has no key, no issue link and no dates
    ''' until its properties are set.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Copies each argument into its field in parameter order, storing Nothing as is with no
    ''' checks. The first two parameters are both Integer?, so swapping them compiles silently:
    ''' New(Nothing, 5, ...) means no renewal id and issue 5, while New(5, Nothing, ...) means the
    ''' reverse.
    ''' </summary>
    Public Sub New(ByVal lockerrenewalid As System.Nullable(Of Integer), ByVal lockerissueid As System.Nullable(Of Integer), ByVal renewaldate As System.Nullable(Of Date), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        MyBase.New
        Me._LockerRenewalId = lockerrenewalid
        Me._LockerIssueId = lockerissueid
        Me._RenewalDate = renewaldate
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' The metadata marks this as the primary key and as an identity, auto-increment, read-only,
    ''' non-null column, so the table is described as the source of its value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerRenewalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LockerRenewalId() As System.Nullable(Of Integer)
        Get
            ' Nullable(Of Integer) is a value type, so the caller receives a copy and changing it
            ' leaves the field untouched.
            Dim local As System.Nullable(Of Integer) = Me._LockerRenewalId
            Return local
        End Get
        Set
            Me._LockerRenewalId = value
        End Set
    End Property
    ''' <summary>
    ''' The metadata marks this as a nullable foreign key to LockerIssueId in k_LockerIssue. The
    ''' setter accepts any id without checking that such a row exists.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="LockerIssueId", FkTableName:="k_LockerIssue", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LockerIssueId() As System.Nullable(Of Integer)
        Get
            Dim local As System.Nullable(Of Integer) = Me._LockerIssueId
            Return local
        End Get
        Set
            Me._LockerIssueId = value
        End Set
    End Property
    ''' <summary>
    ''' The datetime metadata gives size 8, precision 23 and scale 3, which is the byte width and
    ''' digit layout of a SQL Server datetime with three fractional second digits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="RenewalDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property RenewalDate() As System.Nullable(Of Date)
        Get
            Dim local As System.Nullable(Of Date) = Me._RenewalDate
            Return local
        End Get
        Set
            Me._RenewalDate = value
        End Set
    End Property
    ''' <summary>
    ''' Each Int32 column reports size 4 and precision 10, the byte width and maximum digit count of
    ''' a 32-bit integer.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Dim local As System.Nullable(Of Integer) = Me._CreatedBy
            Return local
        End Get
        Set
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Carries the same datetime metadata as RenewalDate, and it also allows nulls.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Dim local As System.Nullable(Of Date) = Me._CreatedOn
            Return local
        End Get
        Set
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Shares the Int32 metadata of CreatedBy, and only the column name differs.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
        Get
            Dim local As System.Nullable(Of Integer) = Me._LastModifyBy
            Return local
        End Get
        Set
            Me._LastModifyBy = value
        End Set
    End Property
    ''' <summary>
    ''' Allows nulls, so a record that was never modified can keep this as Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Dim local As System.Nullable(Of Date) = Me._LastModifiedOn
            Return local
        End Get
        Set
            ' Stores whatever is passed, including Nothing, with no check against CreatedOn.
            Me._LastModifiedOn = value
        End Set
    End Property
    
End Class
End Namespace
