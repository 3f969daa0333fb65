' Holds one record as an in-memory object: eighteen private fields, each exposed through a public
' get/set property that only stores and returns the value. Each property carries an AdDbColumnInfo
' attribute stating the column name, SQL type and size, nullability, and key or foreign-key links,
' which any code reading the attribute can use. The properties do no validation, conversion or
' change tracking, so every rule in the attributes is declared here but not enforced. Values
' arrive either through the parameterless constructor followed by property sets, or through the
' positional constructor that fills every field at once.
Imports System

Imports Pelravia.AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Adds only storage and column metadata on top of AdEntity; nothing in this class reads the
    ''' attributes or talks to a database.
    ''' </summary>
    Public Class bg_Issue
        Inherits AdEntity

#Region "Class Member Declarations"

        ''' <summary>
        ''' Every value-typed field is Nullable, so a new instance reads Nothing rather than 0 or a
        ''' default date. This lets callers tell an unset value from a real zero, even for columns
        ''' whose attribute says AllowDbNull:=False.
        ''' </summary>
        Private _BGIssueId As Integer?
        Private _BGClientId As Integer?
        Private _BGNo As String
        Private _BGType As Integer?
        Private _Beneficiary As String
        ''' <summary>
        ''' GuranteeAmount and Commission map to SQL money columns and Margin to numeric(10,2), but
        ''' all three are held as Decimal? here. The field itself puts no limit on scale or range.
        ''' </summary>
        Private _GuranteeAmount As Decimal?
        Private _Purpose As String
        Private _Margin As Decimal?
        Private _MarginDetails As String
        Private _Commission As Decimal?
        Private _Status As Integer?
        ''' <summary>
        ''' LedgerIdIssue and LedgerIdCloseRevoke are separate references, and both point at
        ''' x_Ledger.LedgerId according to their attributes. Both allow Nothing, so a record can
        ''' carry either one, both or neither.
        ''' </summary>
        Private _LedgerIdIssue As Integer?
        Private _LedgerIdCloseRevoke As Integer?
        Private _ScrollId As Integer?
        Private _CreatedBy As Integer?
        ''' <summary>
        ''' Neither CreatedOn nor LastModifiedOn is stamped automatically anywhere in this class.
        ''' They keep whatever the constructor or the setter gave them.
        ''' </summary>
        Private _CreatedOn As DateTime?
        Private _LastModifiedBy As Integer?
        Private _LastModifiedOn As DateTime?
#End Region

        ''' <summary>
        ''' Leaves all eighteen fields as Nothing, so the object can be filled property by property
        ''' afterwards.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Parameters are positional and in the same order as the fields. Many neighbouring
        ''' parameters share the type Integer?, so swapping two of them, such as status and
        ''' scrollid, still compiles and silently stores the values in the wrong fields.
        ''' </summary>
        Public Sub New(bgissueid As Integer?, bgclientid As Integer?, bgno As String, bgtype As Integer?, beneficiary As String, guranteeamount As Decimal?, purpose As String, margin As Decimal?, margindetails As String, commission As Decimal?, status As Integer?, ledgeridissue As Integer?, ledgeridcloserevoke As Integer?, scrollid As Integer?, createdby As Integer?, createdon As DateTime?, lastmodifiedby As Integer?, lastmodifiedon As DateTime?)
            ' Each argument is assigned as given, including Nothing, with no check against the
            ' column attributes below.
            _BGIssueId = bgissueid
            _BGClientId = bgclientid
            _BGNo = bgno
            _BGType = bgtype
            _Beneficiary = beneficiary
            _GuranteeAmount = guranteeamount
            _Purpose = purpose
            _Margin = margin
            _MarginDetails = margindetails
            _Commission = commission
            _Status = status
            _LedgerIdIssue = ledgeridissue
            _LedgerIdCloseRevoke = ledgeridcloserevoke
            _ScrollId = scrollid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#Region "Class Property Declarations"

        ''' <summary>
        ''' The attribute marks this column as the primary key, identity, auto-increment and
        ''' read-only. The setter is still public and accepts any value, and a newly built object
        ''' holds Nothing here until something assigns an id.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BGIssueId() As Integer?
            Get
                Return _BGIssueId
            End Get
            Set(ByVal value As Integer?)
                _BGIssueId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a foreign key to bg_Client.BGClientId that does not allow null.
        ''' Only the integer id is kept; no related object is loaded or cached here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BGClientId", FkTableName:="bg_Client", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BGClientId() As Integer?
            Get
                Return _BGClientId
            End Get
            Set(ByVal value As Integer?)
                _BGClientId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares varchar with ColumnSize 100, but the setter stores strings of any
        ''' length. For example, a 150-character number is held here unchanged, and the length limit
        ''' exists only in the attribute.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="BGNo", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property BGNo() As String
            Get
                Return _BGNo
            End Get
            Set(ByVal value As String)
                _BGNo = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a foreign key to b_Code.CodeId. The property and target column
        ''' names differ, so FkColumnName, not the property name, identifies the referenced column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="BGType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BGType() As Integer?
            Get
                Return _BGType
            End Get
            Set(ByVal value As Integer?)
                _BGType = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares varchar(200) with AllowDbNull False. The String setter still
        ''' accepts Nothing and strings longer than 200 characters.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Beneficiary", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Beneficiary() As String
            Get
                Return _Beneficiary
            End Get
            Set(ByVal value As String)
                _Beneficiary = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a money column (SqlMoney, precision 19) that does not allow null.
        ''' Any Decimal, including a negative one, is stored as given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.[Decimal], ColumnDescription:=Nothing, ColumnName:="GuranteeAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Decimal]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property GuranteeAmount() As Decimal?
            Get
                Return _GuranteeAmount
            End Get
            Set(ByVal value As Decimal?)
                _GuranteeAmount = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares an optional varchar(1000), so Nothing is an expected value here
        ''' as well as an empty string.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="Purpose", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Purpose() As String
            Get
                Return _Purpose
            End Get
            Set(ByVal value As String)
                _Purpose = value
            End Set
        End Property

        ''' <summary>
        ''' numeric with precision 10 and scale 2 leaves 8 digits before the decimal point and 2
        ''' after. For example, 12345678.99 fits the declared column, while 123456789.00 has 9
        ''' integer digits and does not; the property accepts both.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.[Decimal], ColumnDescription:=Nothing, ColumnName:="Margin", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Decimal]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property Margin() As Decimal?
            Get
                Return _Margin
            End Get
            Set(ByVal value As Decimal?)
                _Margin = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares an optional varchar(1000) that pairs with Margin by name. Nothing
        ''' links the two values in code, so one can be set without the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="MarginDetails", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property MarginDetails() As String
            Get
                Return _MarginDetails
            End Get
            Set(ByVal value As String)
                _MarginDetails = value
            End Set
        End Property

        ''' <summary>
        ''' Like GuranteeAmount, this is a money column, but its attribute allows null. Nothing
        ''' therefore means no commission recorded, which is distinct from 0.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.[Decimal], ColumnDescription:=Nothing, ColumnName:="Commission", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Decimal]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Commission() As Decimal?
            Get
                Return _Commission
            End Get
            Set(ByVal value As Decimal?)
                _Commission = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a required int with no foreign key. What each number means is not
        ''' defined in this class, and any Integer is accepted.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Status() As Integer?
            Get
                Return _Status
            End Get
            Set(ByVal value As Integer?)
                _Status = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares an optional foreign key to x_Ledger.LedgerId. Setting it to
        ''' Nothing clears the link on this object only.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LedgerIdIssue", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LedgerId", FkTableName:="x_Ledger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LedgerIdIssue() As Integer?
            Get
                Return _LedgerIdIssue
            End Get
            Set(ByVal value As Integer?)
                _LedgerIdIssue = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares the same target as LedgerIdIssue, x_Ledger.LedgerId, and also
        ''' allows null. Both properties could hold the same ledger id, since nothing here compares
        ''' them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LedgerIdCloseRevoke", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LedgerId", FkTableName:="x_Ledger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LedgerIdCloseRevoke() As Integer?
            Get
                Return _LedgerIdCloseRevoke
            End Get
            Set(ByVal value As Integer?)
                _LedgerIdCloseRevoke = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a required foreign key to x_Scroll.ScrollId. Unlike the two
        ''' ledger links, it does not allow null.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ScrollId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ScrollId", FkTableName:="x_Scroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ScrollId() As Integer?
            Get
                Return _ScrollId
            End Get
            Set(ByVal value As Integer?)
                _ScrollId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a required int but, unlike the id properties above, no foreign
        ''' key. Any integer, including Nothing, is stored.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' SQL Server datetime has precision 23 and scale 3, covers dates from the year 1753 on,
        ''' and rounds fractions of a second. A .NET DateTime outside that range, such as
        ''' DateTime.MinValue, can be held by this property but not by the column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As DateTime?)
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute allows null, unlike CreatedBy, so a record that was never modified can
        ''' carry Nothing here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Allows null to match LastModifiedBy, with the same datetime range and rounding limits
        ''' described for CreatedOn. The two last-modified values are independent fields, so nothing
        ''' keeps them set or cleared together.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As DateTime?)
                ' Stores the value as given; no timestamp is generated when other properties
                ' change.
                _LastModifiedOn = value
            End Set
        End Property
#End Region

    End Class
End Namespace
