' Holds one committee row as a plain object: fourteen nullable or string properties, each tagged
' with an AdDbColumnInfoAttribute that records its column name, SQL type, size, nullability, and
' key and foreign-key links. The class has no logic of its own. The attributes carry the column
' mapping as data, and nothing in the class acts on them. An object is built either empty and then
' filled property by property, or in one step through the full constructor, whose parameters
' follow the same order as the properties.
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Every property is auto-implemented and Overridable, so a derived class can replace any
    ''' getter or setter. Nothing here enforces the attribute rules, such as AllowDbNull False or
    ''' ColumnSize, so a value that breaks them is held without complaint.
    ''' </summary>
    Public Class p_Committee

#Region "Constructors"
        ''' <summary>
        ''' Leaves every property without a value: Nullable properties have HasValue False and
        ''' strings are Nothing. A new object therefore has no CommitteeId until one is assigned.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns all fourteen values by position. Many neighbouring parameters share a type, such
        ''' as committeeid, orgelementid and appraisaltypeid, which are all Integer?. Swapping two
        ''' of them still compiles, so callers must keep this order exactly. Passing Nothing for an
        ''' argument leaves that property without a value.
        ''' </summary>
        Public Sub New(ByVal committeeid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal appraisaltypeid As System.Nullable(Of Integer), ByVal secretaryentry As System.Nullable(Of Boolean), ByVal code As String, ByVal name As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), noofmembers As System.Nullable(Of Integer))
            ' The underscore names are the hidden backing fields that VB creates for
            ' auto-implemented properties. These assignments store values directly and do not go
            ' through the property setters, so an overridden setter in a derived class does not
            ' run during construction.
            _CommitteeId = committeeid
            _OrgElementId = orgelementid
            _AppraisalTypeId = appraisaltypeid
            _SecretaryEntry = secretaryentry
            _Code = code
            _Name = name
            _SeqNo = seqno
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _NoOfMembers = noofmembers
        End Sub

#End Region

#Region "Public Properties"
        ''' <summary>
        ''' The attribute marks the column as identity, auto-increment, primary key and read-only,
        ''' with AllowDbNull False. The property is still nullable, so an object built with the
        ''' empty constructor holds Nothing here until a value is assigned.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CommitteeId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Foreign key to OrgElementId in g_OrgElement. The attribute says the column rejects
        ''' nulls, although the property type still allows Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property OrgElementId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Foreign key to AppraisalTypeId in p_AppraisalType. Unlike OrgElementId, this column
        ''' allows nulls, so Nothing is a legitimate value here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AppraisalTypeId", FkTableName:="p_AppraisalType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property AppraisalTypeId As System.Nullable(Of Integer)
        ''' <summary>
        ''' A nullable bit column, so the property has three states: True, False and Nothing. Code
        ''' reading it must handle the missing value before using .Value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="SecretaryEntry", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
        Public Overridable Property SecretaryEntry As System.Nullable(Of Boolean)
        ''' <summary>
        ''' A varchar limited to 10 characters by ColumnSize, while Name allows 100 and Remarks 255.
        ''' The class neither trims nor checks lengths, so a longer string is held as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Code As String
        ''' <summary>
        ''' Name is the only string column with AllowDbNull False. The class still accepts and keeps
        ''' Nothing here, just as it does for the nullable string columns.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Name As String
        ''' <summary>
        ''' SeqNo is a nullable int with no key or default. The class gives it no ordering meaning
        ''' of its own.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property SeqNo As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Remarks As String
        ''' <summary>
        ''' Status is an int column that rejects nulls. The class gives no meaning to its values,
        ''' and any Integer, including Nothing, is stored as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property Status As System.Nullable(Of Integer)
        ''' <summary>
        ''' CreatedBy and LastModifiedBy are plain nullable ints with IsForeignKey False, so the
        ''' attribute names no table for them to point to.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' CreatedOn is the only column with HasDefaultValue True. LastModifiedOn has the same
        ''' datetime shape (size 8, precision 23, scale 3) but declares no default.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn As System.Nullable(Of Date)
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Nullable like CreatedOn. The class never sets it itself, so it changes only when a
        ''' caller assigns it or passes it to the constructor.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn As System.Nullable(Of Date)
        ''' <summary>
        ''' NoOfMembers is an int with AllowDbNull False. It matches the last constructor parameter,
        ''' which is declared without ByVal but is still passed by value, as that is VB's default.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NoOfMembers", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property NoOfMembers As System.Nullable(Of Integer)
#End Region

    End Class
End Namespace
