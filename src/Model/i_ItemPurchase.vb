' Holds one row of the i_ItemPurchase table as a plain in-memory object. Each column is a private
' field that is read and written through an Overridable property. Each property carries an
' AdDbColumnInfo attribute giving that column's name, database type, size, nullability, key and
' foreign-key details. The properties do no validation or conversion, so the attribute values
' describe the column but this class does not enforce them. An object is built either empty and
' filled property by property, or in one call through the full constructor, whose parameters
' follow the property order.
Imports System
Imports System.Data
Imports Pelravia.Bank.DataAccessLayer


Namespace Model

''' <summary>
''' Class representing the dbEntity 'i_ItemPurchase'.
''' </summary>
Public Class i_ItemPurchase


  ''' <summary>
  ''' Backing field for the purchase identifier. It is Nothing until a value is assigned, which is
  ''' also its state after the parameterless constructor.
  ''' </summary>
  Private _ItempurchaseId As Nullable(Of Integer)
  ''' <summary>
  ''' The attribute marks this column as the primary key and as an identity, auto-increment,
  ''' read-only int. The setter below still accepts any value, including Nothing, because the class
  ''' checks none of these flags.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ItempurchaseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property ItempurchaseId() As Nullable(Of Integer)
    Get
      Return _ItempurchaseId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _ItempurchaseId = value
    End Set
  End Property
  ''' <summary>
  ''' Organisation element the purchase belongs to. It is declared Nullable like every other value
  ''' field, so an unset state can be held even though the attribute gives AllowDbNull:=False.
  ''' </summary>
  Private _OrgElementId As Nullable(Of Integer)
  ''' <summary>
  ''' The attribute names this a foreign key to OrgElementId in g_OrgElement. The class does not
  ''' check that a matching row exists.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property OrgElementId() As Nullable(Of Integer)
    Get
      Return _OrgElementId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _OrgElementId = value
    End Set
  End Property
  ''' <summary>
  ''' Bill date, kept as a .NET DateTime and left as Nothing when no date is known.
  ''' </summary>
  Private _BillDate As Nullable(Of DateTime)
  ''' <summary>
  ''' The attribute maps this to a SQL datetime column through SqlDateTime, whose range is narrower
  ''' than DateTime's. DateTime.MinValue, for example, can be stored in this property but lies
  ''' outside that column type's range.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="BillDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property BillDate() As Nullable(Of DateTime)
    Get
      Return _BillDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      _BillDate = value
    End Set
  End Property
  ''' <summary>
  ''' Bill number as free text. The class applies no format or uniqueness check, matching
  ''' IsUnique:=False in the attribute.
  ''' </summary>
  Private _BillNumber As String
  ''' <summary>
  ''' ColumnSize:=30 describes a varchar of at most 30 characters. The setter does not trim or
  ''' reject longer text, so a 35-character bill number is stored here unchanged.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BillNumber", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property BillNumber() As String
    Get
      Return _BillNumber
    End Get
    Set(ByVal value As String)
      _BillNumber = value
    End Set
  End Property
  Private _SupplierId As Nullable(Of Integer)
  ''' <summary>
  ''' Foreign key to SupplierId in i_Supplier. Unlike OrgElementId, the attribute allows null, so a
  ''' purchase may have no supplier recorded.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SupplierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SupplierId", FkTableName:="i_Supplier", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property SupplierId() As Nullable(Of Integer)
    Get
      Return _SupplierId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _SupplierId = value
    End Set
  End Property
  Private _OrgElementDepartmentId As Nullable(Of Integer)
  ''' <summary>
  ''' Although the name resembles OrgElementId, the attribute does not flag this column as a foreign
  ''' key, and it allows null.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property OrgElementDepartmentId() As Nullable(Of Integer)
    Get
      Return _OrgElementDepartmentId
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _OrgElementDepartmentId = value
    End Set
  End Property
  Private _Remarks As String
  ''' <summary>
  ''' Remarks are described as a varchar of up to 255 characters. As with BillNumber, nothing here
  ''' enforces that length.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property Remarks() As String
    Get
      Return _Remarks
    End Get
    Set(ByVal value As String)
      _Remarks = value
    End Set
  End Property
  ''' <summary>
  ''' Total amount as Decimal. Nothing here ties it to any other value in the class, so it is never
  ''' computed or cross-checked.
  ''' </summary>
  Private _TotalAmount As Nullable(Of Decimal)
  ''' <summary>
  ''' Described as a non-null money column (SqlMoney). Money keeps four decimal places, so a value
  ''' such as 10.12345 set here carries one more decimal place than the column type can hold.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TotalAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
  Public Overridable Property TotalAmount() As Nullable(Of Decimal)
    Get
      Return _TotalAmount
    End Get
    Set(ByVal value As Nullable(Of Decimal))
      _TotalAmount = value
    End Set
  End Property
  Private _PaymentMode As Nullable(Of Integer)
  ''' <summary>
  ''' Payment mode is a plain nullable int. The class defines no set of allowed codes, so any
  ''' integer is accepted.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PaymentMode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property PaymentMode() As Nullable(Of Integer)
    Get
      Return _PaymentMode
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _PaymentMode = value
    End Set
  End Property
  Private _ChequeDDNumber As String
  ''' <summary>
  ''' A nullable varchar of up to 30 characters. It is set independently of PaymentMode, and the
  ''' class requires neither to match the other.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ChequeDDNumber", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property ChequeDDNumber() As String
    Get
      Return _ChequeDDNumber
    End Get
    Set(ByVal value As String)
      _ChequeDDNumber = value
    End Set
  End Property
  ''' <summary>
  ''' Payment date, separate from BillDate. The class does not check that one falls before the
  ''' other.
  ''' </summary>
  Private _PaymentDate As Nullable(Of DateTime)
  <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PaymentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property PaymentDate() As Nullable(Of DateTime)
    Get
      Return _PaymentDate
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      _PaymentDate = value
    End Set
  End Property
  Private _Type As Nullable(Of Boolean)
  ''' <summary>
  ''' The column is called Type, so the property below is written [Type]. Brackets are needed
  ''' because Type is a reserved word in Visual Basic. The column is described as a non-null bit.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
  Public Overridable Property [Type]() As Nullable(Of Boolean)
    Get
      Return _Type
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      _Type = value
    End Set
  End Property
  ''' <summary>
  ''' Non-null bit in the attribute, held here as Nullable(Of Boolean). Nothing means the flag has
  ''' not been set on this object.
  ''' </summary>
  Private _PassFlag As Nullable(Of Boolean)
  <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="PassFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
  Public Overridable Property PassFlag() As Nullable(Of Boolean)
    Get
      Return _PassFlag
    End Get
    Set(ByVal value As Nullable(Of Boolean))
      _PassFlag = value
    End Set
  End Property
  Private _PassedBy As Nullable(Of Integer)
  ''' <summary>
  ''' Nullable int. The class does not require PassedBy to have a value when PassFlag is True, nor
  ''' clear it when PassFlag is False.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property PassedBy() As Nullable(Of Integer)
    Get
      Return _PassedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _PassedBy = value
    End Set
  End Property
  ''' <summary>
  ''' Audit field for the creator. Like the other audit fields below, it is never filled in
  ''' automatically by this class.
  ''' </summary>
  Private _CreatedBy As Nullable(Of Integer)
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property CreatedBy() As Nullable(Of Integer)
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _CreatedBy = value
    End Set
  End Property
  Private _CreatedOn As Nullable(Of DateTime)
  ''' <summary>
  ''' The only attribute in this class with HasDefaultValue:=True. The class itself assigns no
  ''' default, so a new object holds Nothing here until a value is set.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property CreatedOn() As Nullable(Of DateTime)
    Get
      Return _CreatedOn
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      _CreatedOn = value
    End Set
  End Property
  ''' <summary>
  ''' Audit fields for the last change. The other setters are plain stores, so changing any property
  ''' does not update LastModifiedBy or LastModifiedOn.
  ''' </summary>
  Private _LastModifiedBy As Nullable(Of Integer)
  <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
  Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
    Get
      Return _LastModifiedBy
    End Get
    Set(ByVal value As Nullable(Of Integer))
      _LastModifiedBy = value
    End Set
  End Property
  Private _LastModifiedOn As Nullable(Of DateTime)
  <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
  Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
    Get
      Return _LastModifiedOn
    End Get
    Set(ByVal value As Nullable(Of DateTime))
      _LastModifiedOn = value
    End Set
  End Property
  Private _PVNo As String
  ''' <summary>
  ''' PVNo is described as a varchar of up to 50 characters, the widest of the short text columns
  ''' here. As elsewhere, the length is not checked when the value is set.
  ''' </summary>
  <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PVNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
  Public Overridable Property PVNo() As String
    Get
      Return _PVNo
    End Get
    Set(ByVal value As String)
      _PVNo = value
    End Set
  End Property

  ''' <summary>
  ''' Leaves every field at Nothing. Each Nullable property reports HasValue = False and each String
  ''' property returns Nothing until assigned.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Fills all nineteen fields in one call, in the same order the properties are declared, and
  ''' accepts Nothing for any argument. The parameters are positional and several share Nullable(Of
  ''' Integer), so swapping two of them, say supplierid and orgelementdepartmentid, still compiles
  ''' and stores each value in the other field.
  ''' </summary>
  Public Sub New(ByVal itempurchaseid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal billdate As Nullable(Of DateTime), ByVal billnumber As String, ByVal supplierid As Nullable(Of Integer), ByVal orgelementdepartmentid As Nullable(Of Integer), ByVal remarks As String, ByVal totalamount As Nullable(Of Decimal), ByVal paymentmode As Nullable(Of Integer), ByVal chequeddnumber As String, ByVal paymentdate As Nullable(Of DateTime), ByVal [type] As Nullable(Of Boolean), ByVal passflag As Nullable(Of Boolean), ByVal passedby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal pvno As String)
    ' Assigns the backing fields directly rather than through the properties, so an overriding
    ' setter in a subclass does not run here. For example, New(Nothing, 5, ...) leaves
    ' ItempurchaseId without a value and sets OrgElementId to 5.
    _ItempurchaseId = itempurchaseid
    _OrgElementId = orgelementid
    _BillDate = billdate
    _BillNumber = billnumber
    _SupplierId = supplierid
    _OrgElementDepartmentId = orgelementdepartmentid
    _Remarks = remarks
    _TotalAmount = totalamount
    _PaymentMode = paymentmode
    _ChequeDDNumber = chequeddnumber
    _PaymentDate = paymentdate
    ' The parameter is bracketed for the same reason as the property name, since Type is a
    ' reserved word.
    _Type = [type]
    _PassFlag = passflag
    _PassedBy = passedby
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
    ' Final assignment. A new column needs a field, a property and a matching parameter and
    ' assignment here to stay in step with the constructor.
    _PVNo = pvno
  End Sub
End Class
End Namespace
