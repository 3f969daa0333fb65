' Holds one row of the p_LoanAnnexData table in memory as twelve nullable fields, each exposed
' through an Overridable property whose getter and setter read and write the backing field
' directly, with no checks or conversion. Every property carries an AdDbColumnInfoAttribute
' recording the matching column's name, DbType, size, nullability and key or foreign-key role,
' metadata that other code can read by reflection. An instance is built either empty and then
' filled property by property, or in one step through the twelve-argument constructor. Instances
' share no state and need no particular order of calls.
Namespace Model
Public Class p_LoanAnnexData
#Region "Constructors"
    ''' <summary>
    ''' Leaves every field Nothing, including the key and the one required foreign key, so an
    ''' instance can be created first and filled through its setters afterwards.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies each argument straight into its backing field without validation, so a Nothing
    ''' argument stays Nothing. Parameters follow the property declaration order, with the periodic
    ''' column id last, after the audit fields. Because nine of the twelve parameters are Integer?,
    ''' two integer arguments swapped by mistake still compile and quietly land in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal loanannexdataid As Integer?, ByVal loanannexcoefficientitemid As Integer?, ByVal loanannexcolheadingid As Integer?, ByVal schemecontributorid As Integer?, ByVal scheduleseqno As Integer?, ByVal loanannexdata As String, ByVal remarks As String, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?, ByVal loanannexperiodiccolid As Integer?)
        Me._LoanAnnexDataId = loanannexdataid
        Me._LoanAnnexCoefficientItemId = loanannexcoefficientitemid
        Me._LoanAnnexColHeadingId = loanannexcolheadingid
        Me._SchemeContributorId = schemecontributorid
        Me._ScheduleSeqNo = scheduleseqno
        Me._LoanAnnexData = loanannexdata
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._LoanAnnexPeriodicColId = loanannexperiodiccolid
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Stays Nothing until it is set, so an object for a row not yet stored carries no key value.
    ''' </summary>
    Private _LoanAnnexDataId As Integer?
    ''' <summary>
    ''' The attribute describes the primary key as an identity, auto-increment column that is
    ''' read-only and not nullable. The property itself still accepts any value, Nothing included,
    ''' so these traits exist only as metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexDataId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexDataId() As Integer?
        Get
            ' Returns the field exactly as stored; no default is substituted when it is Nothing.
            Return _LoanAnnexDataId
        End Get
        Set(ByVal Value As Integer?)
            ' Overwrites the key with no check, the same as every other setter in this class.
            _LoanAnnexDataId = Value
        End Set
    End Property

    Private _LoanAnnexCoefficientItemId As Integer?
    ''' <summary>
    ''' A required foreign key to p_LoanAnnexCoefficientItem: of the four foreign keys declared
    ''' here, it is the only one with AllowDbNull set to False. Its Integer? type still lets it hold
    ''' Nothing in memory.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexCoefficientItemId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexCoefficientItemId", FkTableName:="p_LoanAnnexCoefficientItem", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexCoefficientItemId() As Integer?
        Get
            Return _LoanAnnexCoefficientItemId
        End Get
        Set(ByVal Value As Integer?)
            _LoanAnnexCoefficientItemId = Value
        End Set
    End Property

    Private _LoanAnnexColHeadingId As Integer?
    ''' <summary>
    ''' An optional foreign key to p_LoanAnnexColHeading; Nothing here means the row names no column
    ''' heading.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexColHeadingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexColHeadingId", FkTableName:="p_LoanAnnexColHeading", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexColHeadingId() As Integer?
        Get
            Return _LoanAnnexColHeadingId
        End Get
        Set(ByVal Value As Integer?)
            _LoanAnnexColHeadingId = Value
        End Set
    End Property

    Private _SchemeContributorId As Integer?
    ''' <summary>
    ''' An optional foreign key to p_SchemeContributor.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SchemeContributorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="SchemeContributorId", FkTableName:="p_SchemeContributor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SchemeContributorId() As Integer?
        Get
            Return _SchemeContributorId
        End Get
        Set(ByVal Value As Integer?)
            _SchemeContributorId = Value
        End Set
    End Property

    Private _ScheduleSeqNo As Integer?
    ''' <summary>
    ''' A plain nullable integer column with no key or foreign-key role declared. Nothing in this
    ''' class orders or numbers rows by it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ScheduleSeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ScheduleSeqNo() As Integer?
        Get
            Return _ScheduleSeqNo
        End Get
        Set(ByVal Value As Integer?)
            _ScheduleSeqNo = Value
        End Set
    End Property

    Private _LoanAnnexData As String
    ''' <summary>
    ''' Described as a varchar of up to 255 characters. The setter neither trims nor checks length,
    ''' so a longer string stays in the object unchanged until whatever code writes it to the
    ''' database.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="LoanAnnexData", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property LoanAnnexData() As String
        Get
            Return _LoanAnnexData
        End Get
        Set(ByVal Value As String)
            _LoanAnnexData = Value
        End Set
    End Property

    Private _Remarks As String
    ''' <summary>
    ''' Has the same 255-character varchar description as LoanAnnexData, and likewise no length
    ''' check in the setter.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property

    Private _CreatedBy As Integer?
    ''' <summary>
    ''' An audit column holding an integer user reference; unlike the foreign keys above, its
    ''' attribute declares no link to another table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Integer?)
            _CreatedBy = Value
        End Set
    End Property

    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' The only column here whose attribute sets HasDefaultValue to True. The property does not
    ''' apply any default itself: a new object keeps Nothing here until a value is assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As DateTime?)
            _CreatedOn = Value
        End Set
    End Property

    Private _LastModifiedBy As Integer?
    ''' <summary>
    ''' Pairs with LastModifiedOn; like CreatedBy, it is a nullable integer with no foreign-key link
    ''' declared.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Integer?)
            _LastModifiedBy = Value
        End Set
    End Property

    Private _LastModifiedOn As DateTime?
    ''' <summary>
    ''' Has no default declared, unlike CreatedOn, and nothing in this class updates it when other
    ''' properties change.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As DateTime?)
            _LastModifiedOn = Value
        End Set
    End Property

    Private _LoanAnnexPeriodicColId As Integer?
    ''' <summary>
    ''' An optional foreign key to p_LoanAnnexPeriodicCol, declared last and taken as the
    ''' constructor's final argument.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAnnexPeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LoanAnnexPeriodicColId", FkTableName:="p_LoanAnnexPeriodicCol", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LoanAnnexPeriodicColId() As Integer?
        Get
            Return _LoanAnnexPeriodicColId
        End Get
        Set(ByVal Value As Integer?)
            _LoanAnnexPeriodicColId = Value
        End Set
    End Property

#End Region
End Class
End Namespace
