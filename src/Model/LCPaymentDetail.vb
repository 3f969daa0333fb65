' Holds one payment-detail record tied to an LC application as an in-memory entity derived from
' AdEntity. Each of the seven columns is kept in a private field and exposed through an
' overridable property. Each property carries an AdDbColumnInfo attribute that records the column
' name, database type, size, nullability and key flags. Values arrive either one at a time through
' the setters or all at once through the seven-argument constructor. No member validates or
' converts a value, so limits such as the 250-character PaymentDoc size are only described by the
' attributes, not applied here.
Imports Pelravia.Bank.Model
Imports System.Data.SqlTypes

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived type may replace the plain field read and write
    ''' behind any column.
    ''' </summary>
    Public Class LCPaymentDetail
        Inherits AdEntity

        ''' <summary>
        ''' Leaves every field without a value (nullables empty, PaymentDoc Nothing), so callers
        ''' fill the properties one by one afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameters follow the same order as the field declarations below, so swapping two
        ''' Integer or two Date arguments compiles but stores values in the wrong columns.
        ''' </summary>
        Public Sub New(ByVal lcpaymentdetailid As System.Nullable(Of Integer), ByVal lcapplicationid As System.Nullable(Of Integer), ByVal paymentdoc As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            ' Fields are assigned directly rather than through the properties, so setters
            ' overridden in a subclass do not run for values supplied here.
            _LCPaymentDetailId = lcpaymentdetailid
            _LCApplicationId = lcapplicationid
            _PaymentDoc = paymentdoc
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Nullable lets an unsaved entity carry no key; the attribute marks this column as
        ''' identity, auto-increment, primary key and read-only.
        ''' </summary>
        Private _LCPaymentDetailId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The attribute marks this as a foreign key to the LCApplicationId column of the
        ''' LCApplication table.
        ''' </summary>
        Private _LCApplicationId As System.Nullable(Of Integer)
        ''' <summary>
        ''' The attribute describes a non-null varchar column of size 250.
        ''' </summary>
        Private _PaymentDoc As String
        ''' <summary>
        ''' This field can be empty in memory even though its attribute, like CreatedOn's, sets
        ''' AllowDbNull to False.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' The attribute gives datetime precision 23 and scale 3, so the column keeps three
        ''' fractional-second digits, while a .NET Date holds finer ticks.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of Date)
        ''' <summary>
        ''' LastModifyBy and LastModifiedOn are the only two columns whose attributes set
        ''' AllowDbNull to True.
        ''' </summary>
        Private _LastModifyBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

        ''' <value>Type is System.Nullable`1[System.Int32]</value>
        ''' <returns>Type is System.Nullable`1[System.Int32]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCPaymentDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCPaymentDetailId() As System.Nullable(Of Integer)
            Get
                ' Nullable is a value type, so the caller receives a copy and cannot change the
                ' field through the returned value.
                Dim value As System.Nullable(Of Integer) = _LCPaymentDetailId
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Accepts any value, including Nothing, even though the attribute flags this
                ' column as read-only.
                _LCPaymentDetailId = value
            End Set
        End Property

        ''' <value>Type is System.Nullable`1[System.Int32]</value>
        ''' <returns>Type is System.Nullable`1[System.Int32]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCApplicationId", FkTableName:="LCApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCApplicationId() As System.Nullable(Of Integer)
            Get
                ' Returns the stored foreign-key value unchanged; nothing here checks that a
                ' matching LCApplication row exists.
                Dim value As System.Nullable(Of Integer) = _LCApplicationId
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LCApplicationId = value
            End Set
        End Property

        ''' <value>Type is System.String</value>
        ''' <returns>Type is System.String</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="PaymentDoc", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property PaymentDoc() As String
            Get
                ' Returns the same string held in the field; Nothing comes back as Nothing, not as
                ' an empty string.
                Dim value As String = _PaymentDoc
                Return value
            End Get
            Set(ByVal value As String)
                ' Any length is kept whole: a 300-character string stays 300 characters here even
                ' though the attribute's ColumnSize is 250.
                _PaymentDoc = value
            End Set
        End Property

        ''' <value>Type is System.Nullable`1[System.Int32]</value>
        ''' <returns>Type is System.Nullable`1[System.Int32]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Dim value As System.Nullable(Of Integer) = _CreatedBy
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Stores the value as given; no check enforces the attribute's non-null flag.
                _CreatedBy = value
            End Set
        End Property

        ''' <value>Type is System.Nullable`1[System.DateTime]</value>
        ''' <returns>Type is System.Nullable`1[System.DateTime]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Dim value As System.Nullable(Of Date) = _CreatedOn
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                ' Any Date is kept, but values earlier than SqlDateTime.MinValue cannot be
                ' represented by the SqlDateTime type named in the attribute.
                _CreatedOn = value
            End Set
        End Property

        ''' <value>Type is System.Nullable`1[System.Int32]</value>
        ''' <returns>Type is System.Nullable`1[System.Int32]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
            Get
                Dim value As System.Nullable(Of Integer) = _LastModifyBy
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Assigning Nothing here matches the attribute, which allows a database null for
                ' this column.
                _LastModifyBy = value
            End Set
        End Property

        ''' <value>Type is System.Nullable`1[System.DateTime]</value>
        ''' <returns>Type is System.Nullable`1[System.DateTime]</returns>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Dim value As System.Nullable(Of Date) = _LastModifiedOn
                Return value
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                ' After the parameterless constructor this stays without a value until something
                ' assigns it.
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
