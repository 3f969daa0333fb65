' Holds one templet-columns record as plain nullable values, one per database column, with no
' logic beyond storing and returning them. Each public property wraps one private field. Each
' property also carries an AdDbColumnInfoAttribute that records the column name, SQL type, size,
' nullability and key role, so code that reads those attributes can map the object to and from the
' table. An instance is filled either through the eight-argument constructor or by creating it
' empty and setting properties one at a time. Neither path validates anything.
Namespace Model

''' <summary>
''' Every property is Overridable, so a derived class can replace any getter or setter. The base
''' versions here only read or write the matching private field.
''' </summary>
Public Class b_TempletColumns
    #Region "Variables"

    ''' <summary>
    ''' Every value-type field is Nullable, so it can stay Nothing until it is loaded or assigned.
    ''' This holds even for columns whose attributes say the database allows no nulls.
    ''' </summary>
    Private _TempletColumnsId As Nullable(Of Integer)
    Private _ReportId As Nullable(Of Integer)
    Private _TempletName As String
    Private _NoOfColumns As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

    #End Region

    #Region "Constructors"

    ''' <summary>
    ''' Leaves every field as Nothing. Callers then set only the properties they need, for example
    ''' building a new record whose TempletColumnsId is not known yet.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal templetcolumnsid As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByVal templetname As String, _
                    ByVal noofcolumns As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), _
                    ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), _
                    ByVal lastmodifiedon As Nullable(Of DateTime))

        ' Copies each argument straight into its field. A Nothing argument stays Nothing, and no
        ' length, range or null check is applied to any value.
        Me._TempletColumnsId = templetcolumnsid
        Me._ReportId = reportid
        Me._TempletName = templetname
        Me._NoOfColumns = noofcolumns
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    #End Region

    #Region "Public Properties"

    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, all
    ''' of which describe a value the database generates. The setter still accepts any value, so
    ''' nothing in this class stops the key being assigned or changed.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TempletColumnsId", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TempletColumnsId() As Nullable(Of Integer)
        Get
            Return _TempletColumnsId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _TempletColumnsId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a foreign key to the ReportId column of b_ReportName, with AllowDbNull False.
    ''' The property itself is nullable and unchecked, so a missing or unknown report id is not
    ''' caught here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=True, FkColumnName:="ReportId", FkTableName:="b_ReportName", NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ReportId() As Nullable(Of Integer)
        Get
            Return _ReportId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ReportId = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only non-audit column marked as allowing nulls. ColumnSize 50 describes a
    ''' varchar of that length. The setter stores strings of any length, so a 60-character name is
    ''' kept whole in this object.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="TempletName", ColumnOrdinal:=0, ColumnSize:=50, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property TempletName() As String
        Get
            Return _TempletName
        End Get
        Set(ByVal value As String)
            _TempletName = value
        End Set
    End Property

    ''' <summary>
    ''' Marked as not allowing nulls in the table. The setter has no range check, so a zero or
    ''' negative count is stored unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NoOfColumns", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NoOfColumns() As Nullable(Of Integer)
        Get
            Return _NoOfColumns
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _NoOfColumns = value
        End Set
    End Property

    ''' <summary>
    ''' The audit columns are nullable in the table and are never filled in automatically by this
    ''' class. Whoever creates the record must set CreatedBy and CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to SQL datetime with precision 23 and scale 3, so the column keeps three
    ''' fractional-second digits. Finer ticks held in this DateTime value are therefore not kept
    ''' once the value is stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Like the creation fields, this value is only stored, never updated automatically. Code that
    ''' changes a record must set LastModifiedBy and LastModifiedOn itself.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same datetime mapping as CreatedOn, so sub-millisecond detail in the assigned value
    ''' does not survive a round trip through the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
        IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, _
        DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, _
        IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    #End Region

End Class
End Namespace
