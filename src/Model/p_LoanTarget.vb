' Represents one row of a loan-target table as a plain data object: each column is a private
' nullable field exposed through an Overridable property. Each property carries AdDbColumnInfo
' metadata giving the column's name, database type, size, nullability and key or foreign-key role.
' The class does no validation of its own and enforces none of that metadata. Callers either use
' the empty constructor and set properties one at a time, or pass every column at once to the full
' constructor.
Namespace Model
Public Class p_LoanTarget


    ''' <summary>
    ''' The metadata marks this as the primary key, an identity, auto-increment and read-only. The
    ''' setter still accepts any value, and Nothing stands for a row that has no id assigned yet.
    ''' </summary>
    Dim _LoanTargetId As Nullable(Of Integer)

    ''' <summary>
    ''' Every attribute in this class gives ColumnOrdinal 0, so the ordinal does not tell columns
    ''' apart; only ColumnName is distinct per property.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="LoanTargetId", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
        IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanTargetId() As Nullable(Of Integer)
        Get
            Return _LoanTargetId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LoanTargetId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata describes this as a foreign key to LoanTypeId in p_LoanType. Nothing here
    ''' checks that the referenced row exists.
    ''' </summary>
    Dim _LoanTypeId As Nullable(Of Integer)

    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="LoanTypeId", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
        FkColumnName:="LoanTypeId", FkTableName:="p_LoanType", NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanTypeId() As Nullable(Of Integer)
        Get
            Return _LoanTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LoanTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata makes this a foreign key to TargetMarketId in p_TargetMarket. As with
    ''' LoanTypeId, the type is Nullable even though AllowDbNull is False, so an unset value can
    ''' reach whoever saves the row.
    ''' </summary>
    Dim _TargetMarketId As Nullable(Of Integer)

    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="TargetMarketId", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, _
        FkColumnName:="TargetMarketId", FkTableName:="p_TargetMarket", NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TargetMarketId() As Nullable(Of Integer)
        Get
            Return _TargetMarketId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TargetMarketId = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only reference-typed column, so Nothing is its natural empty value, and
    ''' AllowDbNull is True. The 255-character varchar size in the metadata is not checked by the
    ''' setter, so a longer string is stored here unchanged.
    ''' </summary>
    Dim _Remarks As String

    <AdDbColumnInfo(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, _
        ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata gives Status as a plain non-null int with no foreign key. The meaning of its
    ''' values is not defined in this class.
    ''' </summary>
    Dim _Status As Nullable(Of Integer)

    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            Return _Status
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' The metadata marks CreatedBy as nullable and not a foreign key, so any integer or Nothing is
    ''' accepted.
    ''' </summary>
    Dim _CreatedBy As Nullable(Of Integer)

    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    Dim _CreatedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' CreatedOn is the only column whose metadata sets HasDefaultValue. The property itself
    ''' applies no default, so it stays Nothing until assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, _
        HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' This field is declared Private, while the others use Dim. Inside a class, Dim fields are
    ''' private too, so access is the same for all of them.
    ''' </summary>
    Private _LastModifiedBy As Nullable(Of Integer)

    <AdDbColumnInfo(DbType:=DbType.[Int32], ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, _
        ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' LastModifiedOn has no default in its metadata and stays Nothing until a caller or the full
    ''' constructor sets it.
    ''' </summary>
    Dim _LastModifiedOn As Nullable(Of DateTime)

    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, _
        ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
        FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#Region " Constructors "
    ''' <summary>
    ''' The empty constructor leaves every field at Nothing. This suits code that fills the
    ''' properties one by one after construction.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The parameters follow the order in which the properties are declared. Several adjacent
    ''' parameters share the type Integer?, so swapping two of them still compiles and silently
    ''' stores values in the wrong columns.
    ''' </summary>
    Public Sub New(ByVal loantargetid As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByVal targetmarketid As Nullable(Of Integer), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        ' The constructor writes the backing fields directly instead of going through the
        ' properties. A subclass that overrides the Overridable setters therefore does not see
        ' these initial values pass through its setter logic.
        _LoanTargetId = loantargetid
        _LoanTypeId = loantypeid
        _TargetMarketId = targetmarketid
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

End Class
End Namespace
