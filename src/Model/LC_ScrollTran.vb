' Holds one row of the LC_ScrollTran table as an in-memory object derived from AdEntity. It has
' ten Nullable properties, each backed by a private field and tagged with an
' AdDbColumnInfoAttribute. The attribute records the column's name, database type, size, key flags
' and null rule. Properties pass values straight through with no validation, conversion or
' notification. An instance is created empty and filled property by property, or built in one call
' by the ten-argument constructor, which assigns the fields directly in a fixed order.
Imports System

Namespace Model
    '''<summary>
    ''' There are no comments for LC_ScrollTran in the schema.
    '''</summary>
    Public Class LC_ScrollTran
        Inherits AdEntity


        '''<summary>
        ''' There are no comments for LCScrollTranId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCScrollTranId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCScrollTranId() As Nullable(Of Integer)
            Get
                ' Returns the stored key, which stays Nothing on an instance made by the
                ' parameterless constructor until a value is assigned.
                Return _LCScrollTranId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Takes any value, including Nothing, although the attribute marks this column as
                ' identity, auto-increment and read-only; nothing in this class prevents the
                ' assignment.
                _LCScrollTranId = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the primary key, the only column in this class with IsPrimaryKey True;
        ''' the Nullable type allows an entity that has no key value yet.
        ''' </summary>
        Private _LCScrollTranId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for ScrollId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ScrollId() As Nullable(Of Integer)
            Get
                Return _ScrollId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _ScrollId = Value
            End Set
        End Property
        ''' <summary>
        ''' ScrollId is an int column marked AllowDbNull False, but its attribute sets IsForeignKey
        ''' False, so unlike LCApplicationId in LCAccountInfo, no referenced table is recorded for
        ''' it.
        ''' </summary>
        Private _ScrollId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for AccountHeadId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property
        ''' <summary>
        ''' AccountHeadId, like ScrollId, is declared non-null and not a foreign key in its
        ''' attribute; the class itself accepts Nothing or any integer.
        ''' </summary>
        Private _AccountHeadId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for AccountId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                ' AccountId here is marked AllowDbNull True, unlike the same-named column in
                ' LCAccountInfo, so Nothing is an allowed value for this table and a row may carry
                ' an account head with no account.
                Return _AccountId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for AccountId; it uses the same Nullable(Of Integer) type as the non-null
        ''' columns, so the attribute, not the type, is what distinguishes the allowed nulls.
        ''' </summary>
        Private _AccountId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for TransactionType in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionType() As Nullable(Of Integer)
            Get
                Return _TransactionType
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _TransactionType = Value
            End Set
        End Property
        ''' <summary>
        ''' TransactionType is stored as a raw int with no enumeration or range check in this class,
        ''' so any integer value set here is kept unchanged.
        ''' </summary>
        Private _TransactionType As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for Amount in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Amount() As Nullable(Of Decimal)
            Get
                ' Returns the amount as a .NET Decimal, although the attribute maps it to a SQL
                ' Server money column with provider type SqlMoney.
                Return _Amount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                ' Keeps the full Decimal given; money holds four decimal places, so a value such
                ' as 12.34567 held here cannot be stored in that column at full precision.
                _Amount = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the only Decimal column in this class; the attribute declares it
        ''' AllowDbNull False, which the Nullable type itself does not enforce.
        ''' </summary>
        Private _Amount As Nullable(Of Decimal)

        '''<summary>
        ''' There are no comments for CreatedBy in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' CreatedBy and CreatedOn are both flagged AllowDbNull False, yet an instance can still
        ''' carry Nothing for them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for CreatedOn in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' Maps to SQL Server datetime, whose range begins in 1753, earlier than any value SQL
        ''' Server datetime accepts, while DateTime allows dates back to year 1.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)

        '''<summary>
        ''' There are no comments for LastModifiedBy in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                ' Spelled LastModifiedBy here, whereas LCAccountInfo calls its matching column
                ' LastModifyBy, so code handling both classes must use each class's own name.
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' This field and LastModifiedOn below are declared AllowDbNull True, so Nothing is the
        ''' normal value for a row that was never changed.
        ''' </summary>
        Private _LastModifiedBy As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for LastModifiedOn in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the last change time; it is independent of LastModifiedBy, and nothing
        ''' in this class keeps the two set together.
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves all ten fields Nothing; values are then assigned through the properties.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Arguments are positional and seven of them are Nullable(Of Integer), so passing
        ''' accountid where accountheadid belongs, or swapping createdby and lastmodifiedby,
        ''' compiles silently; amount is sixth, between transactiontype and createdby.
        ''' </summary>
        Public Sub New(ByVal lcscrolltranid As Nullable(Of Integer), ByVal scrollid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal amount As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Runs the AdEntity constructor before any field of this class is assigned.
            MyBase.New
            ' Because Visual Basic ignores case, each parameter hides the property of the same
            ' name, so every assignment goes through Me to the underscore field; subclass
            ' overrides of the Overridable setters therefore do not run here.
            Me._LCScrollTranId = lcscrolltranid
            Me._ScrollId = scrollid
            Me._AccountHeadId = accountheadid
            Me._AccountId = accountid
            Me._TransactionType = transactiontype
            Me._Amount = amount
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

    End Class

End Namespace
