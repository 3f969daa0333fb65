' Holds one row of cashier scroll history as nine nullable fields, each exposed through an
' Overridable property with a plain getter and setter and no checks. Each property carries an
' AdDbColumnInfo attribute that describes the column it maps to: name, DbType, size, nullability,
' key, identity and foreign-key flags. Values come in either through the nine-argument constructor
' or through the setters afterwards. The AllowDbNull:=False flags are not enforced in memory, so a
' required column's property can still hold Nothing.
Imports System

Namespace Model

    ''' <summary>
    ''' Every field is a nullable value type, so a new instance holds Nothing in all nine fields
    ''' until they are assigned.
    ''' </summary>
    Public Class x_CashierScrollHistory

        ''' <summary>
        ''' Primary key.
        ''' </summary>
        Private _CashierScrollHistoryId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Backing field for OrgElementId; its attribute marks the column as a foreign key to
        ''' OrgElementId in g_OrgElement.
        ''' </summary>
        Private _OrgElementId As System.Nullable(Of Integer)
        Private _CashierId As System.Nullable(Of Integer)
        Private _TransactionNumber As System.Nullable(Of Integer)
        ''' <summary>
        ''' Kept as Nullable(Of DateTime); the matching column attribute declares SQL datetime with
        ''' precision 23 and scale 3.
        ''' </summary>
        Private _TransactionDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Provides Audit Information
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Provides Audit Information
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Provides Audit Information
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Provides Audit Information
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field as Nothing, for callers that build the object first and fill it
        ''' through the setters.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are assigned by position in the same order as the fields are declared. Most
        ''' parameters share the type Nullable(Of Integer), so a call that swaps two of them still
        ''' compiles and silently stores values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal cashierscrollhistoryid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal cashierid As System.Nullable(Of Integer), ByVal transactionnumber As System.Nullable(Of Integer), ByVal transactiondate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Callers building a row that is not yet stored can pass Nothing here, since the key
            ' attribute marks this column as identity and auto-increment.
            Me._CashierScrollHistoryId = cashierscrollhistoryid
            Me._OrgElementId = orgelementid
            Me._CashierId = cashierid
            Me._TransactionNumber = transactionnumber
            Me._TransactionDate = transactiondate
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub


        ''' <summary>
        ''' Flags this column as primary key, identity, auto-increment and read-only, with IsKey
        ''' left False. The setter below still accepts any value. Every attribute in this class
        ''' gives ColumnOrdinal 0, so ColumnName is the only field in them that tells the columns
        ''' apart.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashierScrollHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierScrollHistoryId() As System.Nullable(Of Integer)
            Get
                Return Me._CashierScrollHistoryId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Stores the value as given, including Nothing or a negative number, with no range
                ' or null check.
                Me._CashierScrollHistoryId = Value
            End Set
        End Property

        ''' <summary>
        ''' Only this column among the nine has IsForeignKey True and a filled FkTableName and
        ''' FkColumnName pair.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return Me._OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._OrgElementId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared non-null in its column attribute but not marked as a foreign key, unlike
        ''' OrgElementId.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashierId() As System.Nullable(Of Integer)
            Get
                Return Me._CashierId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CashierId = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-null 32-bit integer column; the property itself places no limits on the number it
        ''' holds.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionNumber() As System.Nullable(Of Integer)
            Get
                Return Me._TransactionNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._TransactionNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Like the other datetime columns it declares ColumnSize 8 and NumericScale 3; the integer
        ''' columns instead declare size 4, precision 10 and scale 255.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
            Get
                Return Me._TransactionDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._TransactionDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The four audit columns starting here are the only ones with AllowDbNull True, so Nothing
        ''' is a valid stored value for them. The columns above are all declared non-null.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit timestamp for creation; nothing in this class sets it, so it stays Nothing unless
        ''' a caller or the constructor provides it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit user id for the last change, an integer column that allows null.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Audit timestamp for the last change. As with CreatedOn, nothing here updates it when
        ''' another property is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Setting this field has no side effects, as with every setter in the class, and
                ' leaves the other fields unchanged.
                Me._LastModifiedOn = Value
            End Set
        End Property

    End Class
End Namespace
