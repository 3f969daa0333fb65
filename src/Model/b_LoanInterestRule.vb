' Holds one loan interest rule record as a plain entity with no logic of its own. Each column has
' a private Nullable field, an Overridable property that reads and writes that field without
' checks, and an AdDbColumnInfo attribute. The attribute records the column name, database type,
' size, nullability and key flags. An object is either built empty and filled one property at a
' time, or filled at once through the nine-argument constructor. No state is shared between
' members beyond each property's own field, and no call order is required.
Imports System.ComponentModel
Imports AdDbDalc
Imports Pelravia.Bank.UDT
Imports Pelravia.Bank.Library.LICI
Imports AdDataAccessComponent

Namespace Model

    
''' <summary>
''' Inherits AdEntity, so any behaviour common to entities comes from that base; this class adds
''' only the column-backed properties and the attribute metadata that describes them.
''' </summary>
Public Class b_LoanInterestRule
    Inherits AdEntity

#Region "CONSTRUCTOR"

    ''' <summary>
    ''' Leaves every field as Nothing, so HasValue is False on each property until it is set,
    ''' including the four properties whose columns are marked AllowDbNull:=False.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The arguments follow the same order as the property regions below. Each one is stored
    ''' exactly as given, with no range or null checks, so passing Nothing leaves that column unset.
    ''' </summary>
    Public Sub New(ByVal loaninterestruleid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal isconsiderunapplied As System.Nullable(Of Boolean), ByVal isconsiderreceivable As System.Nullable(Of Boolean), ByVal receivableprinciple As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        ' Assigns the backing fields directly rather than the properties, so a derived class that
        ' overrides a setter does not see these values pass through it.
        _LoanInterestRuleId = loaninterestruleid
        _AccountHeadId = accountheadid
        _IsConsiderUnApplied = isconsiderunapplied
        _IsConsiderReceivable = isconsiderreceivable
        _ReceivablePrinciple = receivableprinciple
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "PROPERTIES"
    
    ''' <summary>
    ''' The attribute marks this key as identity, auto-increment, primary key and read-only, so the
    ''' value is generated by the database; an object built with the empty constructor holds Nothing
    ''' here.
    ''' </summary>
    Private _LoanInterestRuleId As System.Nullable(Of Integer)
    ''' <summary>
    ''' ColumnName is what ties the property to its column; SqlInt32 and CoreDbType "int" give the
    ''' provider-specific and SQL Server types, with ColumnSize 4 bytes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LoanInterestRuleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LoanInterestRuleId() As System.Nullable(Of Integer)
        Get
            Return _LoanInterestRuleId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
             _LoanInterestRuleId = Value
        End Set
    End Property

    ''' <summary>
    ''' The attribute marks this column AllowDbNull:=False and IsForeignKey:=False, yet the property
    ''' type still accepts Nothing; the attribute is the only place here that records the column as
    ''' required.
    ''' </summary>
    Private _AccountHeadId As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
             _AccountHeadId = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a bit column, so a stored value becomes True or False; the attribute marks it as not
    ''' allowing NULL even though the Nullable property can hold Nothing.
    ''' </summary>
    Private _IsConsiderUnApplied As System.Nullable(Of Boolean)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsConsiderUnApplied", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
    Public Overridable Property IsConsiderUnApplied() As System.Nullable(Of Boolean)
        Get
            Return _IsConsiderUnApplied
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
             _IsConsiderUnApplied = Value
        End Set
    End Property

    ''' <summary>
    ''' A second required bit flag; nothing in this class links its value to IsConsiderUnApplied, so
    ''' either can be set without the other.
    ''' </summary>
    Private _IsConsiderReceivable As System.Nullable(Of Boolean)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:=Nothing, ColumnName:="IsConsiderReceivable", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
    Public Overridable Property IsConsiderReceivable() As System.Nullable(Of Boolean)
        Get
            Return _IsConsiderReceivable
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
             _IsConsiderReceivable = Value
        End Set
    End Property

    ''' <summary>
    ''' An int column that does accept NULL (AllowDbNull:=True), so Nothing here matches a stored
    ''' NULL rather than a missing required value.
    ''' </summary>
    Private _ReceivablePrinciple As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ReceivablePrinciple", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property ReceivablePrinciple() As System.Nullable(Of Integer)
        Get
            Return _ReceivablePrinciple
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
             _ReceivablePrinciple = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the next three columns all allow NULL, and this class never fills them itself; they
    ''' change only through these setters or the constructor.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
             _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to a datetime column with precision 23 and scale 3, that is, three fractional-second
    ''' digits; the Date property keeps whatever time the caller assigns, without rounding it.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of Date)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
             _CreatedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Same nullable int mapping as CreatedBy, with ColumnSize 4 and SqlInt32 as the provider type.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
             _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Like CreatedOn, this maps to a nullable datetime column of ColumnSize 8, and its setter
    ''' stores the value as given.
    ''' </summary>
    Private _LastModifiedOn As System.Nullable(Of Date)
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
             _LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
