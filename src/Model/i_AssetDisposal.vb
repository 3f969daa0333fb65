' Holds one asset disposal record as a plain data object: which item was disposed, when, to whom,
' for how much, under which receipt number, and who created and last changed it. Each value sits
' in a private field behind a property that reads and writes it directly, with no checks or side
' effects. The AdDbColumnInfo attribute on each property records the matching database column's
' name, type, size, nullability and key flags. The class itself never reads or uses that metadata.
' With Option Strict Off, implicit narrowing conversions compile, so assignments to these typed
' properties can convert values at run time instead of being rejected at compile time.
Option Explicit On
Option Strict Off

Imports System
Imports System.Data

Imports Pelravia.Bank.Model
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Every property is Overridable, so a derived class can add behaviour to any getter or setter
    ''' without changing this class.
    ''' </summary>
    Public Class i_AssetDisposal

#Region "Fields"
        ''' <summary>
        ''' Every value-type field is Nullable, so each one starts as Nothing until it is assigned.
        ''' This lets an object tell "never set" apart from zero or a default date.
        ''' </summary>
        Dim _AssetDisposalId As System.Nullable(Of Int32)
        Dim _ItemId As System.Nullable(Of Int32)
        Dim _DateofDispose As System.Nullable(Of DateTime)
        ''' <summary>
        ''' The string fields also start as Nothing, not an empty string. Code that reads PartyName
        ''' or ReceiptNo must allow for Nothing.
        ''' </summary>
        Dim _PartyName As System.String
        Dim _SoldValue As System.Nullable(Of Decimal)
        Dim _CreatedBy As System.Nullable(Of Int32)
        Dim _CreatedOn As System.Nullable(Of DateTime)
        Dim _LastModifiedBy As System.Nullable(Of Int32)
        Dim _LastModifiedOn As System.Nullable(Of DateTime)
        Dim _ReceiptNo As System.String

#End Region


#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing. A caller is expected to fill the properties one by one
        ''' afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameters are positional and follow the field order. createdby and lastmodifiedby are
        ''' both Nullable(Of Int32), and createdon and lastmodifiedon are both Nullable(Of
        ''' DateTime), so swapping either pair still compiles and silently stores the values in the
        ''' wrong fields.
        ''' </summary>
        Public Sub New(ByVal assetdisposalid As System.Nullable(Of Int32), ByVal itemid As System.Nullable(Of Int32), ByVal dateofdispose As System.Nullable(Of DateTime), ByVal partyname As System.String, ByVal soldvalue As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal receiptno As System.String)
            ' Each argument is copied into its field unchanged. Nothing is validated here, so
            ' Nothing, negative ids or a negative sold value are all stored as given.
            _AssetDisposalId = assetdisposalid
            _ItemId = itemid
            _DateofDispose = dateofdispose
            _PartyName = partyname
            _SoldValue = soldvalue
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _ReceiptNo = receiptno
        End Sub

#End Region

#Region "Public Properties "


        ''' <summary>
        ''' The metadata marks this as the identity, auto-increment primary key and as read-only.
        ''' The property still has a public setter that accepts any value or Nothing, so this class
        ''' does not itself enforce that.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AssetDisposalId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AssetDisposalId() As System.Nullable(Of Int32)
            Get
                Return _AssetDisposalId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _AssetDisposalId = value
            End Set
        End Property


        ''' <summary>
        ''' The metadata marks this column as a foreign key to ItemId in i_Item and as not nullable.
        ''' The Nullable type still allows Nothing on the object, so any check for a missing item id
        ''' happens outside this class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItemId", FkTableName:="i_Item", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ItemId() As System.Nullable(Of Int32)
            Get
                Return _ItemId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ItemId = value
            End Set
        End Property


        ''' <summary>
        ''' Stored as a SQL datetime (precision 23, scale 3). That type keeps time only to about a
        ''' 1/300 second step, so a DateTime read back from the column may differ in its fractional
        ''' milliseconds from the value assigned here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateofDispose", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property DateofDispose() As System.Nullable(Of DateTime)
            Get
                Return _DateofDispose
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _DateofDispose = value
            End Set
        End Property


        ''' <summary>
        ''' The column is varchar of size 100, but the setter does not check length. A longer name
        ''' is kept in full on the object.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="PartyName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property PartyName() As System.String
            Get
                Return _PartyName
            End Get
            Set(ByVal value As System.String)
                _PartyName = value
            End Set
        End Property


        ''' <summary>
        ''' The .NET Decimal maps to a SQL money column, which keeps four decimal places. Extra
        ''' fractional digits assigned here are held in full on the object but cannot all fit in
        ''' that column type.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SoldValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property SoldValue() As System.Nullable(Of Decimal)
            Get
                Return _SoldValue
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _SoldValue = value
            End Set
        End Property


        ''' <summary>
        ''' This and the three audit properties after it are marked nullable in the metadata. None
        ''' of them is filled in automatically by this class; whoever builds the object must set
        ''' them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property


        ''' <summary>
        ''' CreatedOn uses the same datetime mapping as DateofDispose, so the same sub-millisecond
        ''' rounding applies when it is stored in that column type.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property


        ''' <summary>
        ''' LastModifiedBy has the same type as CreatedBy. Assigning one in place of the other
        ''' raises no compile-time or run-time error.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property


        ''' <summary>
        ''' LastModifiedOn is not tied to CreatedOn in any way. The class does not require it to be
        ''' later than, or equal to, the creation time.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property


        ''' <summary>
        ''' The column is varchar of size 50, half the size of PartyName's. As with PartyName, the
        ''' setter keeps whatever string it receives, including Nothing or text longer than the
        ''' column size.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ReceiptNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ReceiptNo() As System.String
            Get
                Return _ReceiptNo
            End Get
            Set(ByVal value As System.String)
                ' The value is stored by reference with no trimming or normalisation. Two receipt
                ' numbers that differ only in spacing or case stay distinct on the object.
                _ReceiptNo = value
            End Set
        End Property


#End Region


    End Class
End Namespace
