' Holds one row of the a_UserRights table, linking a user, menu and role by their ids along with
' audit stamps. Each column has a Nullable backing field and an overridable property whose
' AdDbColumnInfoAttribute records that column's database type, size, nullability and key or
' foreign-key details. Nothing here reads or writes the database; the attributes only describe
' columns. An instance is either built empty and filled through properties, or built with every
' value at once through the positional constructor. Setters store any value unchanged, Nothing
' included, and do no validation or change tracking.
Imports Pelravia.Practices.EnterPriseLibrary.Data
Imports System.Xml.Serialization


Namespace Model
    ''' <summary>
    ''' Entity Object Of Table [a_UserRights]
    ''' <remarks> Use Property based approach to retreive data</remarks>
    ''' </summary>
    Public Class a_UserRights
        Inherits AdEntity
#Region " Property Of Columns "


        ''' <summary>
        ''' Nullable fields keep an absent or NULL column distinct from zero, so Nothing here means
        ''' "no value" rather than 0; the four id fields are Decimal to match the numeric(18,0)
        ''' columns described on their properties.
        ''' </summary>
        Private _UserRightsId As Nullable(Of Decimal)
        Private _UserId As Nullable(Of Decimal)
        Private _MenuId As Nullable(Of Decimal)
        Private _RoleId As Nullable(Of Decimal)
        ''' <summary>
        ''' CreatedBy and LastModifyBy are Integer, unlike the Decimal UserId above, so a user id
        ''' taken from UserId must be converted before it can be stored in these.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifyBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' ResponsibilityRightsId is a plain int column with no foreign-key metadata on its
        ''' property, unlike UserId, MenuId and RoleId.
        ''' </summary>
        Private _ResponsibilityRightsId As Nullable(Of Integer)
        Private _msrepl_tran_version As Nullable(Of Guid)


#End Region

#Region " Constructor "

        ''' <summary>
        ''' Leaves every field Nothing; callers then set only the properties they need.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Arguments are positional and assigned in column order without checks; userid, menuid and
        ''' roleid share the type Decimal?, so passing two of them in swapped order still compiles
        ''' and silently stores the wrong ids.
        ''' </summary>
        Public Sub New(ByVal userrightsid As Nullable(Of Decimal), ByVal userid As Nullable(Of Decimal), ByVal menuid As Nullable(Of Decimal), ByVal roleid As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal responsibilityrightsid As Nullable(Of Integer), ByVal msrepl_tran_version As Nullable(Of Guid))
            _UserRightsId = userrightsid
            _UserId = userid
            _MenuId = menuid
            _RoleId = roleid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
            _ResponsibilityRightsId = responsibilityrightsid
            _msrepl_tran_version = msrepl_tran_version
        End Sub

#End Region

#Region " Public Properties  "

        ''' <summary>
        ''' The metadata marks this column as the identity, auto-increment, read-only primary key,
        ''' so its value comes from the database, yet the setter below still accepts any value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UserRightsId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False _
      , IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property UserRightsId() As Nullable(Of Decimal)
            Get
                Return _UserRightsId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' Plain assignment with no dirty flag, so nothing records that the key was changed
                ' after loading.
                _UserRightsId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable foreign key to a_User.UserId; precision 18 and scale 0 mean whole numbers of up
        ''' to 18 digits, e.g. 42 is valid while 42.5 has no matching column value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="UserId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="UserId", FkTableName:="a_User", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property UserId() As Nullable(Of Decimal)
            Get
                Return _UserId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _UserId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable foreign key to a_Menus.MenuId with the same numeric(18,0) shape as UserId.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="MenuId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="MenuId", FkTableName:="a_Menus", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property MenuId() As Nullable(Of Decimal)
            Get
                Return _MenuId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _MenuId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable foreign key to a_Role.RoleId; the class lets UserId and RoleId both be set,
        ''' both be Nothing, or either alone, since no rule ties them together.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="RoleId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="RoleId", FkTableName:="a_Role", NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property RoleId() As Nullable(Of Decimal)
            Get
                Return _RoleId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _RoleId = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no code here stamps the creating user, so the caller must set it before
        ''' saving.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Maps to SQL datetime (precision 23, scale 3), whose range starts in the year 1753 and
        ''' which keeps only about millisecond-level precision, so DateTime.MinValue cannot be
        ''' stored there and finer ticks are lost on a round trip.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Audit user for the latest change; like CreatedBy it is never set automatically.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime mapping as CreatedOn; setting other properties does not refresh this
        ''' value, so the caller updates it explicitly.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True _
      , IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
         IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Int32 column with precision 10; values outside the Integer range cannot reach this
        ''' property because the field type prevents them.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="ResponsibilityRightsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False _
      , AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ResponsibilityRightsId() As Nullable(Of Integer)
            Get
                Return _ResponsibilityRightsId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ResponsibilityRightsId = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull is False but HasDefaultValue is True, so the metadata expects the database
        ''' to supply this uniqueidentifier when none is given, while a newly built instance holds
        ''' Nothing here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Guid, ColumnDescription:=Nothing, ColumnName:="msrepl_tran_version", ColumnOrdinal:=0, ColumnSize:=16, IsUnique:=False, IsKey:=False _
      , AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Guid), IsPrimaryKey:=False, _
         HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid), _
         CoreDbType:="uniqueidentifier")> _
        Public Overridable Property msrepl_tran_version() As Nullable(Of Guid)
            Get
                Return _msrepl_tran_version
            End Get
            Set(ByVal value As Nullable(Of Guid))
                ' Accepts Nothing despite the non-null column metadata; whether Nothing is sent or
                ' the database default is used depends on the code that consumes these attributes.
                _msrepl_tran_version = value
            End Set
        End Property

#End Region


    End Class
End Namespace
