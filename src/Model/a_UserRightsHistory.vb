' Holds one row of user menu-rights history: the user, the role, the menu, whether the menu was
' revoked or added, and who created or last changed the row and when. Values come in either all at
' once through the nine-argument constructor or one at a time through the properties, and both
' paths write the same private fields. Each property pairs a backing field with an
' AdDbColumnInfoAttribute that records its column's name, database type, size, nullability and key
' flags, so the property can be matched to a table column. Every value is Nullable, and the class
' does no validation or calculation; getters and setters pass values through unchanged.
Namespace Model
Public Class a_UserRightsHistory
    ''' <summary>
    ''' The parameterless constructor leaves every field as Nothing, so HasValue is False on every
    ''' property until a caller sets it. This is the form to use when a row is filled in property by
    ''' property.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional and several share the type Nullable(Of Integer), such as userid,
    ''' roleid, menuid, createdby and lastmodifyby. Swapping two of them still compiles and silently
    ''' stores the values in the wrong columns, so keep call sites in this exact order.
    ''' </summary>
    Public Sub New(ByVal userrightshistoryid As Nullable(Of Integer), ByVal userid As Nullable(Of Integer), ByVal roleid As Nullable(Of Integer), ByVal menuid As Nullable(Of Integer), ByVal isrevoked As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        ' The constructor writes the private fields directly instead of going through the
        ' Overridable property setters. A derived class that overrides a setter will therefore not
        ' see values passed to this constructor.
        _UserRightsHistoryId = userrightshistoryid
        _UserId = userid
        _RoleId = roleid
        _MenuId = menuid
        _IsRevoked = isrevoked
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifyBy = lastmodifyby
        _LastModifiedOn = lastmodifiedon
    End Sub

#Region "Class Property Declarations"

    ''' <summary>
    ''' Backing fields for the properties below, one per column. Each starts as Nothing, and only
    ''' the constructor and the matching setter assign it.
    ''' </summary>
    private _UserRightsHistoryId As Nullable(Of Integer)
    private _UserId As Nullable(Of Integer)
    private _RoleId As Nullable(Of Integer)
    private _MenuId As Nullable(Of Integer)
    private _IsRevoked As Nullable(Of Boolean)
    private _CreatedBy As Nullable(Of Integer)
    private _CreatedOn As Nullable(Of Date)
    private _LastModifyBy As Nullable(Of Integer)
    private _LastModifiedOn As Nullable(Of Date)

    ''' <summary>
    ''' Only this column's attribute marks it as identity, auto-increment, primary key and
    ''' read-only, with AllowDbNull False. The property itself still accepts Nothing and any
    ''' integer, so none of those flags is enforced inside this class. A new, unsaved instance can
    ''' carry Nothing here while a stored row always has a value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="",
                            ColumnName:="UserRightsHistoryId",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=False,
                            IsIdentity:=True,
                            IsAutoIncrement:=True,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=True,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=True,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property UserRightsHistoryId() As Nullable(Of Integer)
    Get
        ' Returns Nothing until the value has been set, either by the constructor or by the setter
        ' below.
        Return _UserRightsHistoryId
    End Get
    Set(value As Nullable(Of Integer))
        ' Stores the value with no check against the identity or read-only flags declared above.
        ' Because the property is Overridable, a subclass can add such checks.
        _UserRightsHistoryId = value
    End Set
End Property

''' <summary>
''' whose rights
''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="whose rights",
                            ColumnName:="UserId",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property UserId() As Nullable(Of Integer)
    Get
        ' Nothing here means the user is unknown, not user zero. The attribute allows a database
        ' null for this column, so Nothing is a legal stored state.
        Return _UserId
    End Get
    Set(value As Nullable(Of Integer))
        _UserId = value
    End Set
End Property

''' <summary>
''' add/remove menurights with selected role
''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="add/remove menurights with selected role",
                            ColumnName:="RoleId",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property RoleId() As Nullable(Of Integer)
    Get
        ' The role can be Nothing independently of MenuId, since both columns allow nulls. Code
        ' reading a history row should test HasValue on each property separately instead of
        ' assuming they are filled together.
        Return _RoleId
    End Get
    Set(value As Nullable(Of Integer))
        _RoleId = value
    End Set
End Property

''' <summary>
''' which additional menu rights  we have add/remove from selected role 
''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="which additional menu rights  we have add/remove from selected role ",
                            ColumnName:="MenuId",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property MenuId() As Nullable(Of Integer)
    Get
        ' Use HasValue or GetValueOrDefault before doing arithmetic or comparisons here, because
        ' reading .Value while the field is Nothing throws InvalidOperationException.
        Return _MenuId
    End Get
    Set(value As Nullable(Of Integer))
        _MenuId = value
    End Set
End Property

''' <summary>
''' IsRevoked is true if additional menu is removed from role , else false if we will add new menu
''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean,
                            ColumnDescription:="IsRevoked is true if additional menu is removed from role , else false if we will add new menu",
                            ColumnName:="IsRevoked",
                            ColumnOrdinal:=0,
                            ColumnSize:=1,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Boolean),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=255,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),
                            CoreDbType:="bit")>
Public Overridable Property IsRevoked() As Nullable(Of Boolean)
    Get
        ' As a Nullable(Of Boolean) this has three states: True, False and Nothing. In a Visual
        ' Basic If condition Nothing acts as False, so a row with no recorded flag would be
        ' handled like an added menu. Check HasValue first when those two cases must be told
        ' apart.
        Return _IsRevoked
    End Get
    Set(value As Nullable(Of Boolean))
        ' The setter accepts Nothing as well as True or False, matching the bit column's
        ' AllowDbNull True.
        _IsRevoked = value
    End Set
End Property

    ''' <summary>
    ''' The creating user's id is stored as a plain integer, with IsForeignKey False and no
    ''' FkTableName in its attribute. The column metadata therefore records no link to a user table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="",
                            ColumnName:="CreatedBy",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property CreatedBy() As Nullable(Of Integer)
    Get
        ' Returns Nothing for instances built with the parameterless constructor until a caller
        ' sets it.
        Return _CreatedBy
    End Get
    Set(value As Nullable(Of Integer))
        _CreatedBy = value
    End Set
End Property

    ''' <summary>
    ''' The attribute maps this property to a SQL datetime column with ProviderSpecificDataType
    ''' SqlDateTime. SqlDateTime covers a narrower range than .NET Date and starts centuries after
    ''' Date.MinValue. A default Date value stored here therefore cannot be converted to
    ''' SqlDateTime, so leave the property Nothing rather than using Date.MinValue as a placeholder.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,
                            ColumnDescription:="",
                            ColumnName:="CreatedOn",
                            ColumnOrdinal:=0,
                            ColumnSize:=8,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.DateTime),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=23,
                            NumericScale:=3,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
                            CoreDbType:="datetime")>
Public Overridable Property CreatedOn() As Nullable(Of Date)
    Get
        ' The value comes back exactly as it was stored, with no time-zone conversion or rounding.
        ' Any change of kind or precision would happen outside this class.
        Return _CreatedOn
    End Get
    Set(value As Nullable(Of Date))
        _CreatedOn = value
    End Set
End Property

    ''' <summary>
    ''' Same integer, nullable shape as CreatedBy. Nothing here usually goes with Nothing in
    ''' LastModifiedOn, but the class does not keep the two in step.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,
                            ColumnDescription:="",
                            ColumnName:="LastModifyBy",
                            ColumnOrdinal:=0,
                            ColumnSize:=4,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.Int32),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=10,
                            NumericScale:=255,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),
                            CoreDbType:="int")>
Public Overridable Property LastModifyBy() As Nullable(Of Integer)
    Get
        ' Returns whatever was last assigned. Setting LastModifiedOn does not change this value,
        ' and setting this does not change that one.
        Return _LastModifyBy
    End Get
    Set(value As Nullable(Of Integer))
        _LastModifyBy = value
    End Set
End Property

    ''' <summary>
    ''' Shares the datetime mapping and SqlDateTime range limit of CreatedOn. The class does not
    ''' check that this value is later than CreatedOn, so any such ordering must be enforced by the
    ''' caller.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,
                            ColumnDescription:="",
                            ColumnName:="LastModifiedOn",
                            ColumnOrdinal:=0,
                            ColumnSize:=8,
                            IsUnique:=False,
                            IsKey:=False,
                            AllowDbNull:=True,
                            IsIdentity:=False,
                            IsAutoIncrement:=False,
                            DataTypeName:=Nothing,
                            DataType:=GetType(System.DateTime),
                            IsPrimaryKey:=False,
                            HasDefaultValue:=False,
                            DefaultValue:=Nothing,
                            IsReadOnly:=False,
                            IsForeignKey:=False,
                            FkColumnName:=Nothing,
                            FkTableName:=Nothing,
                            NumericPrecision:=23,
                            NumericScale:=3,
                            ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),
                            CoreDbType:="datetime")>
Public Overridable Property LastModifiedOn() As Nullable(Of Date)
    Get
        Return _LastModifiedOn
    End Get
    Set(value As Nullable(Of Date))
        ' This is the last setter, and like the others it stores the value as given, Nothing
        ' included, without raising any change notification.
        _LastModifiedOn = value
    End Set
End Property


#End Region


End Class
End Namespace
