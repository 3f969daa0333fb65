' Defines a vehicle record whose public properties each wrap one private backing field and carry
' an AdDbColumnInfo attribute describing the matching column: its name, DbType, size, nullability
' and provider type. Values enter in one of two ways: the full constructor fills every field at
' once, or the parameterless constructor is followed by property setters. The getters return the
' stored fields unchanged. No member validates, converts or derives a value, so the sizes and
' types in the attributes are not enforced within this class, and no call order is required.
Namespace Model

''' <summary>
''' Every property is Overridable, so a derived class can intercept reads or writes of any single
''' column value.
''' </summary>
Public Class c_vehicleDetails
    Inherits AdEntity

#Region " Constructors "

    ''' <summary>
    ''' Leaves every field at Nothing, since each is a String or a Nullable, and any property never
    ''' assigned afterwards reads back as Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parameters follow the field order exactly, and several neighbours share a type (engineno and
    ''' chasisno, createdby and lastmodifiedby), so swapping two positional arguments still compiles
    ''' and silently stores each value in the other column. VB names are case-insensitive, so inside
    ''' this body each lowercase parameter hides the property of the same name, and the assignments
    ''' read the arguments rather than the properties.
    ''' </summary>
    Public Sub New (ByVal vehicledetailid As Nullable(Of Int32), _
                    ByVal accountid As Nullable(Of Int32), _
                    ByVal vehicleregno As String, _
                    ByVal isrcbookreceived As Nullable(Of Boolean), _
                    ByVal engineno As String, _
                    ByVal chasisno As String, _
                    ByVal rcbookreturneddate As Nullable(Of DateTime), _
                    ByVal rcbookreturnedref As String, _
                    ByVal createdby As Nullable(Of Int32), _
                    ByVal createdon As Nullable(Of DateTime), _
                    ByVal lastmodifiedby As Nullable(Of Int32), _
                    ByVal lastmodifiedon As Nullable(Of DateTime), _
                    ByVal value As Nullable(Of Decimal), _
                    ByVal typeofvahicle As String, _
                    ByVal manufacturer As String, _
                    ByVal remark As String)
        ' Assigns the backing fields directly instead of calling the setters, so a derived class's
        ' override of a setter does not run during construction.
        _VehicleDetailId = vehicledetailid
        _AccountId = accountid
        _VehicleRegNo = vehicleregno
        _IsRCBookReceived = isrcbookreceived
        _EngineNo = engineno
        _ChasisNo = chasisno
        _RCBookReturnedDate = rcbookreturneddate
        _RCBookReturnedRef = rcbookreturnedref
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        ' Here value is the constructor's Decimal argument, not the implicit argument that the Set
        ' blocks below also name value.
        _Value = value
        _TypeOfVahicle = typeofvahicle
        _Manufacturer = manufacturer
        _Remark = remark
    End Sub

#End Region

    Private _VehicleDetailId As Nullable(Of Int32)
    ''' <summary>
    ''' The attribute flags this column as identity, auto-increment, primary key and read-only.
    ''' Within this class the property is still settable, and a new instance holds Nothing until
    ''' something assigns it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="VehicleDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Int32), IsPrimaryKey:=True, IsReadOnly:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property VehicleDetailId() As Nullable(Of Int32)
        Get
            Return _VehicleDetailId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _VehicleDetailId = value
        End Set
    End Property

    Private _AccountId As Nullable(Of Int32)
    ''' <summary>
    ''' Along with VehicleDetailId and VehicleRegNo, this is one of three attributes without
    ''' AllowDbNull:=True, though the property type itself still accepts Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property

    Private _VehicleRegNo As String
    ''' <summary>
    ''' ColumnSize describes a 50-character varchar, but the setter stores any string as given, so a
    ''' 60-character registration passes through this class unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="VehicleRegNo", ColumnOrdinal:=0, ColumnSize:=50, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property VehicleRegNo() As String
        Get
            Return _VehicleRegNo
        End Get
        Set(ByVal value As String)
            _VehicleRegNo = value
        End Set
    End Property

    Private _IsRCBookReceived As Nullable(Of Boolean)
    ''' <summary>
    ''' Nullable(Of Boolean) lets the bit column carry three states: True, False, or Nothing when no
    ''' value is held.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnName:="IsRCBookReceived", ColumnOrdinal:=0, ColumnSize:=1, AllowDbNull:=True, DataType:=GetType(Boolean), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsRCBookReceived() As Nullable(Of Boolean)
        Get
            Return _IsRCBookReceived
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            _IsRCBookReceived = value
        End Set
    End Property

    Private _EngineNo As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="EngineNo", ColumnOrdinal:=0, ColumnSize:=50, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property EngineNo() As String
        Get
            Return _EngineNo
        End Get
        Set(ByVal value As String)
            _EngineNo = value
        End Set
    End Property

    Private _ChasisNo As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="ChasisNo", ColumnOrdinal:=0, ColumnSize:=50, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ChasisNo() As String
        Get
            Return _ChasisNo
        End Get
        Set(ByVal value As String)
            _ChasisNo = value
        End Set
    End Property

    Private _RCBookReturnedDate As Nullable(Of DateTime)
    ''' <summary>
    ''' The attribute pairs this DateTime with SqlDateTime, whose range is narrower than DateTime's.
    ''' A value such as DateTime.MinValue therefore fits the property but not the provider type
    ''' named here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnName:="RCBookReturnedDate", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property RCBookReturnedDate() As Nullable(Of DateTime)
        Get
            Return _RCBookReturnedDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _RCBookReturnedDate = value
        End Set
    End Property

    Private _RCBookReturnedRef As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="RCBookReturnedRef", ColumnOrdinal:=0, ColumnSize:=50, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property RCBookReturnedRef() As String
        Get
            Return _RCBookReturnedRef
        End Get
        Set(ByVal value As String)
            _RCBookReturnedRef = value
        End Set
    End Property

    Private _CreatedBy As Nullable(Of Int32)
    ''' <summary>
    ''' This class fills none of the audit fields automatically; CreatedBy, CreatedOn,
    ''' LastModifiedBy and LastModifiedOn hold only what callers or the constructor supply.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, DataType:=GetType(Int32), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property

    Private _CreatedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property

    Private _LastModifiedBy As Nullable(Of Int32)
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, AllowDbNull:=True, DataType:=GetType(Int32), NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property

    Private _LastModifiedOn As Nullable(Of DateTime)
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

    Private _Value As Nullable(Of Decimal)
    ''' <summary>
    ''' The attribute names SqlMoney, which keeps four decimal places, while Decimal keeps more. For
    ''' example, 12.34567 is accepted here but carries one more digit of scale than the money type
    ''' holds.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=8, AllowDbNull:=True, DataType:=GetType(Decimal), NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Value() As Nullable(Of Decimal)
        Get
            Return _Value
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _Value = value
        End Set
    End Property

    Private _TypeOfVahicle As String
    ''' <summary>
    ''' This column, Manufacturer and Remark use a ColumnSize of 200, against the 50 used by
    ''' VehicleRegNo, EngineNo, ChasisNo and RCBookReturnedRef; as elsewhere, the setter does not
    ''' check the length.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="TypeOfVahicle", ColumnOrdinal:=0, ColumnSize:=200, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property TypeOfVahicle() As String
        Get
            Return _TypeOfVahicle
        End Get
        Set(ByVal value As String)
            _TypeOfVahicle = value
        End Set
    End Property

    Private _Manufacturer As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="Manufacturer", ColumnOrdinal:=0, ColumnSize:=200, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Manufacturer() As String
        Get
            Return _Manufacturer
        End Get
        Set(ByVal value As String)
            _Manufacturer = value
        End Set
    End Property

    Private _Remark As String
    <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="Remark", ColumnOrdinal:=0, ColumnSize:=200, AllowDbNull:=True, DataType:=GetType(String), NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remark() As String
        Get
            Return _Remark
        End Get
        Set(ByVal value As String)
            ' Like every setter here, this one raises no notification and touches no other field,
            ' so assigning Remark changes only this one value.
            _Remark = value
        End Set
    End Property

End Class
End Namespace
