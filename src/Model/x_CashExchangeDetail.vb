' Holds one detail row of a cash exchange as a plain object: its own key, the exchange and
' denomination it points to, receipt and payment quantities, and audit values for who created or
' last changed the row and when. Each value sits in a private nullable field behind an overridable
' property whose getter and setter only copy it, so any value can be Nothing. Each property
' carries an AdDbColumnInfo attribute whose named arguments record the matching column's name,
' database type, size, nullability and key or foreign-key role. The class itself never reads that
' metadata and runs no checks, so the values and the order they are set in are left to the caller.
Imports Zalvinia.Ginger.Dac

Namespace Model

    ''' <summary>
    ''' Nothing here ties the properties together: setting one never changes another, and flags such
    ''' as AllowDbNull:=False or IsReadOnly:=True are only recorded in the attributes, not enforced.
    ''' </summary>
    Public Class x_CashExchangeDetail

        ''' <summary>
        ''' Leaves every field at Nothing, so HasValue is False on each property until a caller or
        ''' loader assigns it.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are matched by position, and seven of them share the type Integer?, so
        ''' swapping two of them still compiles. For example, New(Nothing, 5, 3, 10, 0, Nothing,
        ''' Nothing, Nothing, Nothing) gives CashExchangeId 5, DenominationId 3, ReceiptQuantity 10
        ''' and PaymentQuantity 0.
        ''' </summary>
        Public Sub New(ByVal cashexchangedetailid As Integer?, ByVal cashexchangeid As Integer?, ByVal denominationid As Integer?, ByVal receiptquantity As Integer?, ByVal paymentquantity As Integer?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
            ' Writes the backing fields directly rather than through the properties, so an
            ' override of a property setter in a derived class is not run during construction.
            _CashExchangeDetailId = cashexchangedetailid
            _CashExchangeId = cashexchangeid
            _DenominationId = denominationid
            _ReceiptQuantity = receiptquantity
            _PaymentQuantity = paymentquantity
            _Createdby = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#Region "Properties"

        ''' <summary>
        ''' A Dim at class level in Visual Basic declares a private field, so outside code reaches
        ''' this value only through the property below.
        ''' </summary>
        Dim _CashExchangeDetailId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The attribute marks this column as the primary key, an identity, auto-increment,
        ''' read-only and not null. The setter below still accepts any value, including Nothing, so
        ''' a new object keeps Nothing here until a value is assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashExchangeDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashExchangeDetailId() As System.Nullable(Of Integer)
            Get
                ' Nullable(Of Integer) is a structure, so the getter returns a copy and changing
                ' that copy never alters the stored field.
                Dim retval As System.Nullable(Of Integer) = _CashExchangeDetailId
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Stores the value as given, with no range or null check.
                _CashExchangeDetailId = Value
            End Set
        End Property

        Dim _CashExchangeId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Records a not-null foreign key to CashExchangeId in x_CashExchange; the field itself can
        ''' still be Nothing until a caller sets it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashExchangeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CashExchangeId", FkTableName:="x_CashExchange", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CashExchangeId() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _CashExchangeId
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CashExchangeId = Value
            End Set
        End Property

        Dim _DenominationId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Records a not-null foreign key to DenominationId in x_Denomination. This and
        ''' CashExchangeId are the only columns flagged IsForeignKey.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="x_Denomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DenominationId() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _DenominationId
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DenominationId = Value
            End Set
        End Property

        Dim _ReceiptQuantity As System.Nullable(Of Integer)
        ''' <summary>
        ''' Unlike the key columns, this one allows null, so Nothing here is a valid stored state
        ''' and is distinct from a quantity of 0.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReceiptQuantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ReceiptQuantity() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _ReceiptQuantity
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ReceiptQuantity = Value
            End Set
        End Property

        Dim _PaymentQuantity As System.Nullable(Of Integer)
        ''' <summary>
        ''' Allows null as well and is kept separately from ReceiptQuantity; nothing in this class
        ''' compares or adds the two quantities.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PaymentQuantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PaymentQuantity() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _PaymentQuantity
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _PaymentQuantity = Value
            End Set
        End Property

        Dim _Createdby As System.Nullable(Of Integer)
        ''' <summary>
        ''' The column name is spelled Createdby with a lower-case b, matching the property name, so
        ''' any code that looks columns up by name has to use that exact spelling.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Createdby", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Createdby() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _Createdby
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _Createdby = Value
            End Set
        End Property

        Dim _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Marked as a datetime column whose provider type is System.Data.SqlTypes.SqlDateTime.
        ''' That type covers a narrower range than DateTime and stores time to about 3 ms, so a
        ''' value read back from the database can differ slightly from the one set here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Dim retval As System.Nullable(Of DateTime) = _CreatedOn
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Dim _LastModifiedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Set by callers only; no code in this class updates it when another property changes.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Dim retval As System.Nullable(Of Integer) = _LastModifiedBy
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Dim _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Uses the same datetime mapping as CreatedOn, so the same range and rounding limits
        ''' apply.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Dim retval As System.Nullable(Of DateTime) = _LastModifiedOn
                Return retval
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' As with the other setters, this assignment has no side effects and touches no
                ' other field.
                _LastModifiedOn = Value
            End Set
        End Property


#End Region

    End Class
End Namespace
