' Holds one row's worth of values for a ledger-style entry: ten nullable fields, each exposed
' through an overridable property that carries AdDbColumnInfo metadata. That metadata gives the
' column name, database type, size, nullability and key or identity flags. An instance is filled
' either through the ten-argument constructor or through the property setters after the
' parameterless constructor. The class deals only in Nothing or a value; it does no validation,
' computes nothing, and has no state beyond the fields. It derives from AdEntity, and its
' properties are Overridable so a subclass can replace any accessor.
Imports System
Imports Pelravia.Dblib

Namespace Model
''' <summary>
''' Each property here pairs one backing field with one column description, and every attribute
''' gives ColumnOrdinal as 0. ColumnName is therefore the only attribute value that tells the
''' columns apart.
''' </summary>
Public Class g_glEntry
   Inherits AdEntity
#Region " Class Member Declarations "
    ''' <summary>
    ''' These Int32 fields share one declaration and start as Nothing. They stay Nothing until the
    ''' full constructor or a setter assigns them.
    ''' </summary>
    Private _GlEntryId, _OrgElementId, _AccountHeadId, _TransactionType, _CreatedBy, _LastModifiedBy As System.Nullable(Of Int32)
    ''' <summary>
    ''' Date fields start as Nothing in the same way. A DateTime default of MinValue never appears
    ''' here unless a caller passes it.
    ''' </summary>
    Private _TransactionDate, _CreatedOn, _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' This is Nullable(Of Decimal), so an unset amount reads as Nothing, not 0.
    ''' </summary>
    Private _TransactionAmount As System.Nullable(Of Decimal)
#End Region
    ''' <summary>
    ''' Leaves every field Nothing. Callers then fill the entry through the setters, so any property
    ''' not assigned keeps reporting Nothing.
    ''' </summary>
    Public Sub New()

    End Sub


        ''' <summary>
        ''' The parameter order does not follow the field declarations. TransactionDate comes third,
        ''' between Orgelementid and Accountheadid, and Lastmodifiedon comes before Lastmodifiedby.
        ''' Several neighbouring parameters share a type, such as Accountheadid and Transactiontype.
        ''' A positional call that swaps two of them therefore still compiles and stores each value
        ''' in the wrong field.
        ''' </summary>
        Public Sub New( Glentryid As System.Nullable(of Int32) ,Orgelementid As System.Nullable(of Int32) ,Transactiondate As System.Nullable(of DateTime) ,Accountheadid As System.Nullable(of Int32) ,Transactiontype As System.Nullable(of Int32) ,Transactionamount As System.Nullable(of Decimal) ,Createdby As System.Nullable(of Int32) ,Createdon As System.Nullable(of DateTime) ,Lastmodifiedon As System.Nullable(of DateTime) ,Lastmodifiedby As System.Nullable(of Int32))
            ' Arguments are stored exactly as given, including Nothing. A Nothing passed for a
            ' column marked AllowDbNull False is accepted here without complaint.
            _GlEntryId = Glentryid
            _OrgElementId = Orgelementid
            _TransactionDate = Transactiondate
            _AccountHeadId = Accountheadid
            _TransactionType = Transactiontype
            _TransactionAmount = Transactionamount
            _CreatedBy = Createdby
            _CreatedOn = Createdon
            _LastModifiedOn = Lastmodifiedon
            _LastModifiedBy = Lastmodifiedby
        End Sub

#Region " Class Property Declarations "

    ''' <summary>
    ''' This metadata marks GlEntryId as identity, auto-increment, read-only and primary key, with
    ''' AllowDbNull False. IsKey stays False while IsPrimaryKey is True, so anything that reads
    ''' these flags sees the two differently.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="GlEntryId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=True, _
        IsAutoIncrement:=True, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=True, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=True, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property GlEntryId() As System.Nullable(of Int32)
        Get
            ' Returns Nothing when the id was never assigned, for example after the parameterless
            ' constructor.
            Return _GlEntryId
        End Get
        
        Set(ByVal Value As System.Nullable(of Int32))
            ' The setter is public and accepts any value, including Nothing. The IsReadOnly flag
            ' in the attribute does not restrict it.
            _GlEntryId = Value
        End Set
    End Property
    ''' <summary>
    ''' Described as a non-nullable int column, and IsForeignKey is False, so no FkTableName or
    ''' FkColumnName is recorded. Any link to another table is not expressed in this metadata.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="OrgElementId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As System.Nullable(Of Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Stores Nothing as readily as a value, although the column metadata disallows null.
            _OrgElementId = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a datetime column of size 8, with SqlDateTime as the provider type and
    ''' AllowDbNull False.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="TransactionDate", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.DateTime), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), _
        CoreDbType:="datetime")> _
    Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' The full DateTime, including any time-of-day part, is kept unchanged. Nothing here
            ' truncates it to a date.
            _TransactionDate = value
        End Set
    End Property

    ''' <summary>
    ''' Another non-nullable int column with no foreign-key information.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="AccountHeadId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AccountHeadId = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a plain non-nullable int column. Nothing in this class restricts which integers
    ''' are valid.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="TransactionType", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property TransactionType() As System.Nullable(Of Int32)
        Get
            Return _TransactionType
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Any Int32 or Nothing is stored as given, with no range check.
            _TransactionType = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a money column mapped to Decimal, with SqlMoney as the provider type, precision
    ''' 19 and size 8. The CLR property can hold Decimal values outside that column's range or
    ''' scale, and the class does not check this.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, _
        ColumnDescription:="", _
        ColumnName:="TransactionAmount", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Decimal), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=19, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlMoney), _
        CoreDbType:="money")> _
    Public Overridable Property TransactionAmount() As System.Nullable(Of Decimal)
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Negative, zero and Nothing amounts are all stored unchanged.
            _TransactionAmount = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifiedOn and LastModifiedBy are the only four columns here
    ''' marked AllowDbNull True. For these, Nothing on the object matches a nullable column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="CreatedBy", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' No value is filled in automatically; the creator id stays whatever a caller or the
            ' constructor supplied.
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable datetime column described with the same size, precision and provider type as
    ''' TransactionDate.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="CreatedOn", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.DateTime), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), _
        CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' The property does not stamp the current time; the value is only what a caller
            ' assigns.
            _CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' A nullable datetime column with the same description as CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="LastModifiedOn", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.DateTime), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), _
        CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Nothing ties this to CreatedOn, so a modification time earlier than the creation
            ' time is accepted.
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' The last column in the class: a nullable int with the same metadata shape as CreatedBy.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="LastModifiedBy", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Global.System.Int32), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Like every setter in this class, this one just assigns the backing field, with no
            ' change tracking or notification.
            _LastModifiedBy = value
        End Set
    End Property

#End Region


End Class
End Namespace
