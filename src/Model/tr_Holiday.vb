' Holds one tr_Holiday row in memory. The row is a holiday name and date tied to a currency, plus
' who-and-when pairs for creation, last modification and passing. Values come in through the full
' constructor or the property setters and go out through the getters. Each property stores and
' returns its field unchanged, with no validation or conversion. Table-side facts such as key,
' foreign key, size and nullability live only in the AdDbColumnInfo attribute on each property,
' not in any code here.
Namespace Model
'''<summary>
''' Object representation of tr_Holiday table that is Specified in Pelravia.Bank.Model DB
''' </summary>
Public Class tr_Holiday
	Inherits AdEntity

#Region " Member Variables "

    ''' <summary>
    ''' Every field is Nullable or a String reference, so each starts as Nothing until it is
    ''' assigned; an instance can therefore exist before any column value is known.
    ''' </summary>
    Private _HolidayId As Int32?
    Private _HolidayName As String
    Private _HolidayDate As DateTime?
    Private _CurrencyId As Int32?
    Private _CreatedBy As Int32?
    Private _CreatedOn As DateTime?
    Private _LastModifiedBy As Int32?
    Private _LastModifiedOn As DateTime?
    Private _PassedBy As Int32?
    Private _PassedOn As DateTime?

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves all ten fields at Nothing; callers fill them afterwards through the properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each argument is copied straight into its backing field, so a subclass override of an
    ''' Overridable setter does not run during construction. Visual Basic still runs the
    ''' parameterless base constructor first, implicitly.
    ''' </summary>
    Public Sub New( _
                ByVal holidayid As Int32?, _
                ByVal holidayname As String, _
                ByVal holidaydate As DateTime?, _
                ByVal currencyid As Int32?, _
                ByVal createdby As Int32?, _
                ByVal createdon As DateTime?, _
                ByVal lastmodifiedby As Int32?, _
                ByVal lastmodifiedon As DateTime?, _
                ByVal passedby As Int32?, _
                ByVal passedon As DateTime? _
                )

        _HolidayId = holidayid
        _HolidayName = holidayname
        _HolidayDate = holidaydate
        _CurrencyId = currencyid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _PassedBy = passedby
        _PassedOn = passedon

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The attribute declares this the identity, auto-increment primary key, read-only and
    ''' non-null. The setter enforces none of that and accepts any value, including Nothing, which
    ''' is what a new unsaved holiday carries.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Int32), IsPrimaryKey:=True, IsReadOnly:=True, NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="HolidayId", AllowDbNull:=False, CoreDbType:="int")> _
    Public Overridable Property HolidayId() As Int32?
        Get
            Return _HolidayId
        End Get
        Set(ByVal value As Int32?)
            _HolidayId = value
        End Set
    End Property


    ''' <summary>
    ''' The metadata describes a non-null varchar of 50 characters, but the setter neither trims nor
    ''' rejects a longer string or Nothing, so a 60-character name passes through unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnSize:=50, DataType:=GetType(String), NumericPrecision:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), ColumnName:="HolidayName", AllowDbNull:=False, CoreDbType:="varchar")> _
    Public Overridable Property HolidayName() As String
        Get
            Return _HolidayName
        End Get
        Set(ByVal value As String)
            _HolidayName = value
        End Set
    End Property


    ''' <summary>
    ''' The target column is SQL Server datetime, which has a narrower range (from 1753) and coarser
    ''' time precision than .NET DateTime. A value outside that range is held here without
    ''' complaint.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="HolidayDate", AllowDbNull:=False, CoreDbType:="datetime")> _
    Public Overridable Property HolidayDate() As DateTime?
        Get
            Return _HolidayDate
        End Get
        Set(ByVal value As DateTime?)
            _HolidayDate = value
        End Set
    End Property


    ''' <summary>
    ''' Declared as a foreign key to the CurrencyId column of g_Currency and as non-null. Nothing
    ''' here checks that the id exists or is set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), IsForeignKey:=True, FkColumnName:="CurrencyId", FkTableName:="g_Currency", NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="CurrencyId", AllowDbNull:=False, CoreDbType:="int")> _
    Public Overridable Property CurrencyId() As Int32?
        Get
            Return _CurrencyId
        End Get
        Set(ByVal value As Int32?)
            _CurrencyId = value
        End Set
    End Property


    ''' <summary>
    ''' This audit column and the ones below are marked AllowDbNull True, matching their nullable
    ''' property types. That differs from the key, name, date and currency columns above, where the
    ''' property type allows Nothing but the metadata does not.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="CreatedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Int32?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Int32?)
            _CreatedBy = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="CreatedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="LastModifiedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Int32?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Int32?)
            _LastModifiedBy = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="LastModifiedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property


    ''' <summary>
    ''' PassedBy and PassedOn form a third user-id and time pair, shaped like CreatedBy/CreatedOn
    ''' and LastModifiedBy/LastModifiedOn. No code here sets them together or keeps them in step.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Int32), NumericPrecision:=10, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), ColumnName:="PassedBy", AllowDbNull:=True, CoreDbType:="int")> _
    Public Overridable Property PassedBy() As Int32?
        Get
            Return _PassedBy
        End Get
        Set(ByVal value As Int32?)
            _PassedBy = value
        End Set
    End Property


    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), ColumnName:="PassedOn", AllowDbNull:=True, CoreDbType:="datetime")> _
    Public Overridable Property PassedOn() As DateTime?
        Get
            Return _PassedOn
        End Get
        Set(ByVal value As DateTime?)
            _PassedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
