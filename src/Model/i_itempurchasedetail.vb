' Holds one detail line of an item purchase, storing which purchase and item it belongs to, the
' quantity, rate, total, freight, tax and who created or last changed it and when. Every field is
' a Nullable, so any value may be absent, and the properties only store and return them. Each
' property carries an AdDbColumnInfoAttribute that describes its database column by DbType, column
' name, size, SqlTypes type and SQL type name. The SqlTypes import is what lets those attributes
' name SqlInt32, SqlDecimal, SqlMoney and SqlDateTime.
Imports System.Data.SqlTypes


Namespace Model
''' <summary>
''' Keeps no rules between its values: nothing here checks or computes them, so callers must keep a
''' line consistent.
''' </summary>
Public Class i_ItemPurchaseDetail

#Region " Member Variables "

    ''' <summary>
    ''' The twelve backing fields start as Nothing until a constructor or setter assigns them.
    ''' </summary>
    Private _ItemPurchaseDetailId As Nullable(Of Integer)
    Private _ItemPurchaseId As Nullable(Of Integer)
    Private _ItemId As Nullable(Of Integer)
    Private _Quantity As Nullable(Of Decimal)
    Private _Rate As Nullable(Of Decimal)
    Private _TotalAmount As Nullable(Of Decimal)
    Private _Freight As Nullable(Of Decimal)
    Private _Tax As Nullable(Of Decimal)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves every value Nothing, so an object built this way and then partly filled has gaps
    ''' wherever a setter was not called.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes the twelve values positionally in field order, from the detail id through
    ''' LastModifiedOn. Swapping two arguments of the same type, such as Rate and TotalAmount, still
    ''' compiles and stores them in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal itempurchasedetailid As Nullable(Of Integer), ByVal itempurchaseid As Nullable(Of Integer), ByVal itemid As Nullable(Of Integer), ByVal quantity As Nullable(Of Decimal), ByVal rate As Nullable(Of Decimal), ByVal totalamount As Nullable(Of Decimal), ByVal freight As Nullable(Of Decimal), ByVal tax As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        Me._ItemPurchaseDetailId = itempurchasedetailid
        Me._ItemPurchaseId = itempurchaseid
        Me._ItemId = itemid
        Me._Quantity = quantity
        Me._Rate = rate
        Me._TotalAmount = totalamount
        Me._Freight = freight
        Me._Tax = tax
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The column name in each attribute matches its property name. Because the properties are
    ''' Overridable, a subclass can change how any of them reads or writes its value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.Int32, "", "ItemPurchaseDetailId", 0, 4, False, True, False, _
    False, True, True, 10, 255, GetType(SqlInt32), "int")> _
    Public Overridable Property ItemPurchaseDetailId() As Nullable(Of Integer)
        Get
            Return _ItemPurchaseDetailId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ItemPurchaseDetailId = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the key above, this attribute adds two more flags and two strings naming the
    ''' ItempurchaseId column of i_ItemPurchase.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.Int32, "", "ItemPurchaseId", 0, 4, False, False, True, _
    False, False, True, 10, 255, GetType(SqlInt32), "int", False, False, "ItempurchaseId", _
    "i_ItemPurchase")> _
    Public Overridable Property ItemPurchaseId() As Nullable(Of Integer)
        Get
            Return _ItemPurchaseId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ItemPurchaseId = Value
        End Set
    End Property

    ''' <summary>
    ''' Like ItemPurchaseId, this ends with a column and table name, here ItemId and i_Item.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.Int32, "", "ItemId", 0, 4, False, False, True, False, _
    False, True, 10, 255, GetType(SqlInt32), "int", False, False, "ItemId", "i_Item")> _
    Public Overridable Property ItemId() As Nullable(Of Integer)
        Get
            Return _ItemId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ItemId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a SQL numeric column read through SqlDecimal, while Rate, TotalAmount, Freight
    ''' and Tax are money columns read through SqlMoney. All five still surface in .NET as Decimal.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.Decimal, "", "Quantity", 0, 17, False, False, True, _
    False, False, False, 10, 4, GetType(SqlDecimal), "numeric")> _
    Public Overridable Property Quantity() As Nullable(Of Decimal)
        Get
            Return _Quantity
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Quantity = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType.Decimal, "", "Rate", 0, 8, False, False, True, False, _
    False, False, 19, 255, GetType(SqlMoney), "money")> _
    Public Overridable Property Rate() As Nullable(Of Decimal)
        Get
            Return _Rate
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Rate = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given and not derived here: with Quantity 3 and Rate 2.50 this stays whatever was
    ''' set, not 7.50, and Freight and Tax are not added to it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.Decimal, "", "TotalAmount", 0, 8, False, False, True, _
    False, False, False, 19, 255, GetType(SqlMoney), "money")> _
    Public Overridable Property TotalAmount() As Nullable(Of Decimal)
        Get
            Return _TotalAmount
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _TotalAmount = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType.Decimal, "", "Freight", 0, 8, False, False, True, _
    False, False, False, 19, 255, GetType(SqlMoney), "money")> _
    Public Overridable Property Freight() As Nullable(Of Decimal)
        Get
            Return _Freight
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Freight = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType.Decimal, "", "Tax", 0, 8, False, False, True, False, _
    False, False, 19, 255, GetType(SqlMoney), "money")> _
    Public Overridable Property Tax() As Nullable(Of Decimal)
        Get
            Return _Tax
        End Get
        Set(ByVal Value As Nullable(Of Decimal))
            _Tax = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType.Int32, "", "CreatedBy", 0, 4, False, False, True, False, _
    False, False, 10, 255, GetType(SqlInt32), "int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' This attribute has two more trailing flags, True and False, which the LastModifiedOn
    ''' attribute below leaves out.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.DateTime, "", "CreatedOn", 0, 8, False, False, True, _
    False, False, False, 23, 3, GetType(SqlDateTime), "datetime", True, False)> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType.Int32, "", "LastModifiedBy", 0, 4, False, False, True, _
    False, False, False, 10, 255, GetType(SqlInt32), "int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here updates this value or LastModifiedBy on change, so a caller must set both when
    ''' saving an edit.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType.DateTime, "", "LastModifiedOn", 0, 8, False, False, _
    True, False, False, False, 23, 3, GetType(SqlDateTime), "datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class
End Namespace
