' Holds one row of depreciation-posting data as nullable fields, one field per database column.
' Each field is exposed through an Overridable property whose AdDbColumnInfoAttribute records the
' column name, SQL type, nullability, key flags and any foreign-key target. A row can be built
' empty and then filled through the setters, or filled at once by the nine-argument constructor.
' Getters and setters only return and store the value as given. Column rules written in the
' attributes, such as AllowDbNull:=False, are therefore not checked by this class.
Namespace Model
Public Class i_DepreciationPost

    ''' <summary>
    ''' Every backing field is Nullable, so Nothing can mean "not set yet" even for columns the
    ''' attributes mark as not allowing nulls; code that saves a row has to tell these cases apart
    ''' itself.
    ''' </summary>
    Private _DepreciationPostId As Nullable(Of System.Int32)
    Private _AccountHeadId As Nullable(Of System.Int32)
    Private _InventoryCategoryId As Nullable(Of System.Int32)
    Private _OrgElementId As Nullable(Of System.Int32)
    Private _OrgElementDepartmentId As Nullable(Of System.Int32)
    Private _FinancialYearId As Nullable(Of System.Int32)
    ''' <summary>
    ''' The spelling DepricitionMonth is kept on the field, the property and the ColumnName in its
    ''' attribute; a rename must change all three together, or the property no longer lines up with
    ''' the column name it declares.
    ''' </summary>
    Private _DepricitionMonth As Nullable(Of System.DateTime)
    Private _Amount As Nullable(Of System.Decimal)
    Private _PostingDate As Nullable(Of System.DateTime)


    ''' <summary>
    ''' Leaves every field as Nothing, so an object built this way reports no values until its
    ''' setters are called.
    ''' </summary>
    Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are taken by position in the same order as the fields. Five of them are
    ''' Nullable(Of Int32), so swapping two ids still compiles and silently stores each value under
    ''' the wrong column.
    ''' </summary>
    Sub New(ByVal depreciationpostid As Nullable(Of System.Int32), ByVal accountheadid As Nullable(Of System.Int32), ByVal inventorycategoryid As Nullable(Of System.Int32), ByVal orgelementid As Nullable(Of System.Int32), ByVal orgelementdepartmentid As Nullable(Of System.Int32), ByVal financialyearid As Nullable(Of System.Int32), ByVal depricitionmonth As Nullable(Of System.DateTime), ByVal amount As Nullable(Of System.Decimal), ByVal postingdate As Nullable(Of System.DateTime))
        _DepreciationPostId = depreciationpostid
        _AccountHeadId = accountheadid
        _InventoryCategoryId = inventorycategoryid
        _OrgElementId = orgelementid
        _OrgElementDepartmentId = orgelementdepartmentid
        _FinancialYearId = financialyearid
        _DepricitionMonth = depricitionmonth
        _Amount = amount
        _PostingDate = postingdate
    End Sub

    ''' <summary>
    ''' The attribute marks this column as the primary key, an identity, auto-increment and
    ''' read-only. The setter still accepts and stores any value; nothing here blocks a caller from
    ''' assigning it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepreciationPostId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DepreciationPostId() As Nullable(Of System.Int32)
        Get
            Return _DepreciationPostId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _DepreciationPostId = value
        End Set
    End Property

    ''' <summary>
    ''' AllowDbNull:=False plus IsForeignKey:=True pointing at g_AccountHead means the stored row
    ''' needs an existing account head id. Leaving it Nothing passes this class but not that column
    ''' rule.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As Nullable(Of System.Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to g_InventoryCategory and declared not nullable, like the account head column
    ''' above.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryCategoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="InventoryCategoryId", FkTableName:="g_InventoryCategory", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property InventoryCategoryId() As Nullable(Of System.Int32)
        Get
            Return _InventoryCategoryId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _InventoryCategoryId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to g_OrgElement and declared not nullable.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As Nullable(Of System.Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _OrgElementId = value
        End Set
    End Property

    ''' <summary>
    ''' The only foreign key here declared with AllowDbNull:=True, so Nothing is a legitimate stored
    ''' value for the department.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementDepartmentId", FkTableName:="g_OrgElementDepartment", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementDepartmentId() As Nullable(Of System.Int32)
        Get
            Return _OrgElementDepartmentId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _OrgElementDepartmentId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key to b_FinancialYear and declared not nullable. Nothing in this class checks that
    ''' DepricitionMonth or PostingDate fall inside that year.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="FinancialYearId", FkTableName:="b_FinancialYear", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property FinancialYearId() As Nullable(Of System.Int32)
        Get
            Return _FinancialYearId
        End Get
        Set(ByVal value As Nullable(Of System.Int32))
            _FinancialYearId = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as a full DateTime in a datetime column. This class does not trim it to a month, so
    ''' two values in the same month but on different days stay different.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="DepricitionMonth", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property DepricitionMonth() As Nullable(Of System.DateTime)
        Get
            Return _DepricitionMonth
        End Get
        Set(ByVal value As Nullable(Of System.DateTime))
            _DepricitionMonth = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a SQL money column (SqlMoney, CoreDbType "money"), which keeps four decimal
    ''' places. A Decimal with more fractional digits, for example 10.12345, is held unchanged here
    ''' and is only reduced when the database stores it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As Nullable(Of System.Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As Nullable(Of System.Decimal))
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable datetime column with HasDefaultValue:=False. If PostingDate is left as Nothing, the
    ''' attribute declares no default for the database to fill in.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PostingDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property PostingDate() As Nullable(Of System.DateTime)
        Get
            Return _PostingDate
        End Get
        Set(ByVal value As Nullable(Of System.DateTime))
            _PostingDate = value
        End Set
    End Property

End Class
End Namespace
