' Holds one target market row as a plain data object with nine properties, each backed by a
' private field and tagged with an AdDbColumnInfo attribute that records the matching column's
' name, type, size, nullability and key flags. Values enter through the full constructor or the
' property setters and leave through the getters. No member validates, converts or refers to
' another member. Every property is Overridable, so a derived class can change get or set
' behaviour, but the full constructor writes the backing fields directly and so skips any such
' override.
Imports Pelravia.Bank.Model

Namespace Model
Public Class p_TargetMarket
    ''' <summary>
    ''' Leaves every field Nothing, so an object built this way has no id, name or status until its
    ''' properties are set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parameters map one to one, in order, onto the nine columns; a Nothing argument stays
    ''' Nothing, since nothing is defaulted or checked here.
    ''' </summary>
    Public Sub New(targetmarketid As Integer?, code As String, name As String, remarks As String, status As Integer?, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
        ' Assigning to the underscore fields rather than the properties means overridden setters
        ' in a derived class do not run during construction.
        Me._TargetMarketId=targetmarketid
Me._Code=code
Me._Name=name
Me._Remarks=remarks
Me._Status=status
Me._CreatedBy=createdby
Me._CreatedOn=createdon
Me._LastModifiedBy=lastmodifiedby
Me._LastModifiedOn=lastmodifiedon
    End Sub


    ''' <summary>
    ''' The metadata marks this column as the identity, auto-increment, read-only primary key with
    ''' AllowDbNull false. The Integer? type still lets the property hold Nothing, as it does after
    ''' the parameterless constructor.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "TargetMarketId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := true, IsAutoIncrement := true, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := true, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := true, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property TargetMarketId As Integer?
        Get
            Return _TargetMarketId
        End Get
        Set
            ' The setter stores any value, because an attribute is only metadata and does not
            ' block assignment, even for a column marked read-only.
            _TargetMarketId = Value
        End Set
    End Property
    Private _TargetMarketId As Integer?

    ''' <summary>
    ''' Code is declared as a nullable varchar of size 10; the setter neither trims nor
    ''' length-checks, so a longer string is kept exactly as given.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Code", ColumnOrdinal := 0, ColumnSize := 10, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
    Public Overridable Property Code As String
        Get
            Return _Code
        End Get
        Set
            _Code = Value
        End Set
    End Property
    Private _Code As String

    ''' <summary>
    ''' Name is declared as a non-nullable varchar of size 100, yet Nothing or a longer string can
    ''' be stored here; the attribute describes the column, and the property enforces none of it.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Name", ColumnOrdinal := 0, ColumnSize := 100, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set
            _Name = Value
        End Set
    End Property
    Private _Name As String

    ''' <summary>
    ''' Remarks is a nullable varchar of size 255 and, like the other strings, is stored unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.String, ColumnDescription := "", ColumnName := "Remarks", ColumnOrdinal := 0, ColumnSize := 255, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(String), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 255, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString), CoreDbType := "varchar")> _
    Public Overridable Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set
            _Remarks = Value
        End Set
    End Property
    Private _Remarks As String

    ''' <summary>
    ''' Status is declared as a non-nullable int, but the property is Integer? and no set of allowed
    ''' values appears here, so Nothing or any Integer is accepted.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "Status", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := false, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property Status As Integer?
        Get
            Return _Status
        End Get
        Set
            _Status = Value
        End Set
    End Property
    Private _Status As Integer?

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are nullable ints with IsForeignKey false and no FkTableName,
    ''' so the metadata links them to no other table.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property CreatedBy As Integer?
        Get
            Return _CreatedBy
        End Get
        Set
            _CreatedBy = Value
        End Set
    End Property
    Private _CreatedBy As Integer?

    ''' <summary>
    ''' CreatedOn is the only column whose metadata sets HasDefaultValue true, with DefaultValue
    ''' given as 0. The property applies no default itself, so it stays Nothing unless assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(System.DateTime), IsPrimaryKey := false, HasDefaultValue := true, DefaultValue := 0, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property CreatedOn As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set
            _CreatedOn = Value
        End Set
    End Property
    Private _CreatedOn As DateTime?

    <AdDbColumnInfo(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property LastModifiedBy As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set
            _LastModifiedBy = Value
        End Set
    End Property
    Private _LastModifiedBy As Integer?

    ''' <summary>
    ''' LastModifiedOn carries the same datetime precision 23 and scale 3 as CreatedOn. Both are
    ''' kept as DateTime? with no conversion of any kind in this class.
    ''' </summary>
    <AdDbColumnInfo(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := false, IsKey := false, AllowDbNull := true, IsIdentity := false, IsAutoIncrement := false, DataTypeName := Nothing, DataType := GetType(System.DateTime), IsPrimaryKey := false, HasDefaultValue := false, DefaultValue := Nothing, IsReadOnly := false, IsForeignKey := false, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property LastModifiedOn As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set
            _LastModifiedOn = Value
        End Set
    End Property
    Private _LastModifiedOn As DateTime?

End Class
End Namespace
