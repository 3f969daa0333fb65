' A plain data holder for one clearing-lot row. It has nine nullable fields, each exposed by an
' overridable property whose AdDbColumnInfo attribute records the matching column's name, database
' type, size, nullability and key role. The parameterized constructor fills every field in one
' call. The default constructor leaves them all Nothing, so callers can set properties one at a
' time. Getters and setters only read and write their backing field, with no validation or
' conversion, so the attributes are the only place the column rules are stated.
Namespace Model
Public Class x_ClearingLot


#Region " Constructors "

    ''' <summary>
    ''' Default constructor.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parameterized constructor.
    ''' </summary>
    Public Sub New(ByVal clearinglotid As Nullable(Of Integer), ByVal lotcreationdate As Nullable(Of Date), ByVal lotcreditdate As Nullable(Of Date), ByVal clearingtype As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        ' Arguments are copied in declaration order. Six parameters share the Nullable(Of Integer)
        ' type and the dates share Nullable(Of Date), so swapping two of them, such as enteredby
        ' and createdby, still compiles and silently stores each value in the other's field.
        _ClearingLotId = clearinglotid
        _LotCreationdate = lotcreationdate
        _LotCreditDate = lotcreditdate
        _ClearingType = clearingtype
        _EnteredBy = enteredby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public properties "

    ''' <summary>
    ''' The attribute marks this column as identity, auto-increment, primary key and read-only, so
    ''' its value comes from the database. The Nullable type lets an instance hold Nothing here, for
    ''' example straight after the default constructor, while HasValue is False.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="ClearingLotId", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
    IsPrimaryKey:=True, IsReadOnly:=True, IsForeignKey:=False, NumericPrecision:=10, NumericScale:=255, _
    DbType:=DbType.Int32, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer), CoreDbType:="int")> _
    Public Overridable Property ClearingLotId() As Nullable(Of Integer)
        Get
            Return _ClearingLotId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ClearingLotId = value
        End Set
    End Property

    ''' <summary>
    ''' AllowDbNull is False for this column, but the property still accepts Nothing. The non-null
    ''' rule is recorded only in the attribute. Precision 23 and scale 3 match the datetime text
    ''' form yyyy-mm-dd hh:mm:ss.fff: 10 date characters, a space, 8 time characters, a dot and 3
    ''' fractional digits.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LotCreationdate", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=23, NumericScale:=3, _
    DbType:=DbType.DateTime, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date), CoreDbType:="datetime")> _
    Public Overridable Property LotCreationdate() As Nullable(Of Date)
        Get
            Return _LotCreationdate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LotCreationdate = value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime shape and non-null rule as LotCreationdate. The setter also stores Nothing
    ''' without complaint.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LotCreditDate", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=23, NumericScale:=3, _
    DbType:=DbType.DateTime, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date), CoreDbType:="datetime")> _
    Public Overridable Property LotCreditDate() As Nullable(Of Date)
        Get
            Return _LotCreditDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LotCreditDate = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only property flagged as a foreign key, pointing at b_Code.CodeId. The integer
    ''' is therefore a code-table id, and the setter accepts any value, whether or not a matching
    ''' CodeId row exists.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="ClearingType", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=True, FkTableName:="b_Code", FkColumnName:="CodeId", NumericPrecision:=10, NumericScale:=255, _
    DbType:=DbType.Int32, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer), CoreDbType:="int")> _
    Public Overridable Property ClearingType() As Nullable(Of Integer)
        Get
            Return _ClearingType
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _ClearingType = value
        End Set
    End Property

    ''' <summary>
    ''' EnteredBy is a non-null int column with no foreign-key flag, unlike ClearingType. Nothing in
    ''' the attribute ties it to another table.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=10, NumericScale:=255, _
    DbType:=DbType.Int32, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer), CoreDbType:="int")> _
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _EnteredBy = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the four columns whose attribute
    ''' allows DbNull. For these columns alone, Nothing in the property agrees with the column rule.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=10, NumericScale:=255, _
    DbType:=DbType.Int32, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=23, NumericScale:=3, _
    DbType:=DbType.DateTime, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=10, NumericScale:=255, _
    DbType:=DbType.Int32, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other dates, this carries datetime precision 23 and scale 3. Unlike LotCreationdate
    ''' and LotCreditDate, it allows DbNull.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
    IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
    IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, NumericPrecision:=23, NumericScale:=3, _
    DbType:=DbType.DateTime, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

#Region " Member variables "

    ''' <summary>
    ''' Each backing field starts as Nothing, so HasValue is False until a constructor argument or a
    ''' property setter assigns it.
    ''' </summary>
    Private _ClearingLotId As Nullable(Of Integer)
    Private _LotCreationdate As Nullable(Of Date)
    Private _LotCreditDate As Nullable(Of Date)
    Private _ClearingType As Nullable(Of Integer)
    Private _EnteredBy As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

#End Region

End Class
End Namespace
