' Holds one guarantor record as plain fields behind overridable properties, and tags each property
' with a column-description attribute giving its database column name, type, size, nullability,
' key role and foreign-key target. An instance is filled in one of two ways: the parameterless
' constructor followed by setters, or the full constructor, which takes every value at once in
' field order. Getters and setters only read and write the backing field, with no checks or
' conversions. The attributes are metadata only; they affect nothing unless other code reads them
' by reflection. Each instance keeps its own state, and no state is shared between instances.
Namespace Model
   Public Class b_DailyAgentGuarantor

#Region " Class Member Declarations "
      ''' <summary>
      ''' Every field is Nullable except the two strings, so "not set" is always Nothing rather than
      ''' 0 or an empty date. Columns whose attribute says AllowDbNull False (ClientId,
      ''' AccountHeadId, SecurityDeposit, AccountStatusCode, EnteredBy) can still hold Nothing here,
      ''' because the class does not enforce that flag.
      ''' </summary>
      Private _DailyAgentGuarantorId, _ClientId, _AccountHeadId As Global.System.Nullable(Of Integer), _GuarantorName, _GuarantorAddress As String, _SecurityDeposit As Global.System.Nullable(Of Decimal), _AccountStatusCode, _EnteredBy, _PassedBy, _CreatedBy As Global.System.Nullable(Of Integer), _CreatedOn As Global.System.Nullable(Of Date), _LastModifiedBy As Global.System.Nullable(Of Integer), _LastModifiedOn As Global.System.Nullable(Of Date)

#End Region


#Region " Class Constructors "
      ''' <summary>
      ''' Leaves every field at its default: each Nullable has HasValue False and both strings are
      ''' Nothing. This suits code that creates an empty instance and then assigns properties one by
      ''' one.
      ''' </summary>
      Public Sub New()
         MyBase.New()
      End Sub

      ''' <summary>
      ''' Arguments are positional, and nine of them share type Integer?, so swapping two of them
      ''' (for example enteredby and passedby) still compiles and silently stores each value in the
      ''' wrong field.
      ''' </summary>
      Public Sub New(ByVal dailyagentguarantorid As Global.System.Nullable(Of Integer), ByVal clientid As Global.System.Nullable(Of Integer), ByVal accountheadid As Global.System.Nullable(Of Integer), ByVal guarantorname As String, ByVal guarantoraddress As String, ByVal securitydeposit As Global.System.Nullable(Of Decimal), ByVal accountstatuscode As Global.System.Nullable(Of Integer), ByVal enteredby As Global.System.Nullable(Of Integer), ByVal passedby As Global.System.Nullable(Of Integer), ByVal createdby As Global.System.Nullable(Of Integer), ByVal createdon As Global.System.Nullable(Of Date), ByVal lastmodifiedby As Global.System.Nullable(Of Integer), ByVal lastmodifiedon As Global.System.Nullable(Of Date))
         MyBase.New()
         ' The id is stored as given, even though its attribute marks the column identity,
         ' auto-increment and read-only. Passing Nothing leaves HasValue False.
         _DailyAgentGuarantorId = dailyagentguarantorid
         _ClientId = clientid
         _AccountHeadId = accountheadid
         _GuarantorName = guarantorname
         _GuarantorAddress = guarantoraddress
         ' Decimal? maps to a money column. No rounding or range check happens here, so a value
         ' with more decimal places is kept in the object unchanged.
         _SecurityDeposit = securitydeposit
         _AccountStatusCode = accountstatuscode
         _EnteredBy = enteredby
         _PassedBy = passedby
         _CreatedBy = createdby
         _CreatedOn = createdon
         _LastModifiedBy = lastmodifiedby
         _LastModifiedOn = lastmodifiedon
      End Sub

#End Region


#Region " Class Property Declarations "


      ''' <summary>
      ''' The attribute marks the primary key: IsPrimaryKey, IsIdentity, IsAutoIncrement and
      ''' IsReadOnly are True, and AllowDbNull is False. ColumnOrdinal is 0 on every property in
      ''' this class, so it cannot tell columns apart; ColumnName is the distinguishing value.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentGuarantorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property DailyAgentGuarantorId() As Global.System.Nullable(Of Integer)
         Get
            ' Returns the field as it is. Overridable lets a subclass replace this accessor, so
            ' behaviour through a derived type may differ.
            Return _DailyAgentGuarantorId
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _DailyAgentGuarantorId = value
         End Set
      End Property

      ''' <summary>
      ''' Declared as a foreign key to ClientId in b_Client, with AllowDbNull False. The property
      ''' still accepts Nothing.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ClientId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ClientId", FkTableName:="b_Client", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property ClientId() As Global.System.Nullable(Of Integer)
         Get
            Return _ClientId
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _ClientId = value
         End Set
      End Property

      ''' <summary>
      ''' Foreign key to AccountHeadId in g_AccountHead, non-nullable at the column level. No lookup
      ''' or existence check is made here.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountHeadId() As Global.System.Nullable(Of Integer)
         Get
            Return _AccountHeadId
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _AccountHeadId = value
         End Set
      End Property

      ''' <summary>
      ''' The attribute gives a varchar of size 100, but the setter does not truncate or check
      ''' length. A 101-character name stays whole in the object.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="GuarantorName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property GuarantorName() As String
         Get
            Return _GuarantorName
         End Get
         Set(ByVal value As String)
            _GuarantorName = value
         End Set
      End Property

      ''' <summary>
      ''' Same mapping as GuarantorName: nullable varchar, size 100, no length enforcement in the
      ''' setter.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="GuarantorAddress", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property GuarantorAddress() As String
         Get
            Return _GuarantorAddress
         End Get
         Set(ByVal value As String)
            _GuarantorAddress = value
         End Set
      End Property

      ''' <summary>
      ''' DbType Decimal with provider type SqlMoney and ColumnSize 8. The column is marked
      ''' non-nullable, but the property is Decimal? and can hold Nothing.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="SecurityDeposit", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
Public Overridable Property SecurityDeposit() As Global.System.Nullable(Of Decimal)
         Get
            Return _SecurityDeposit
         End Get
         Set(ByVal value As Global.System.Nullable(Of Decimal))
            _SecurityDeposit = value
         End Set
      End Property

      ''' <summary>
      ''' The foreign key points at CodeId in b_Code, not at a column named AccountStatusCode.
      ''' Anything resolving the link must use FkColumnName instead of the property name.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountStatusCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property AccountStatusCode() As Global.System.Nullable(Of Integer)
         Get
            Return _AccountStatusCode
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _AccountStatusCode = value
         End Set
      End Property

      ''' <summary>
      ''' Non-nullable column with no foreign key declared, unlike ClientId and AccountHeadId.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property EnteredBy() As Global.System.Nullable(Of Integer)
         Get
            Return _EnteredBy
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _EnteredBy = value
         End Set
      End Property

      ''' <summary>
      ''' PassedBy is nullable at the column level, unlike EnteredBy, so Nothing here matches the
      ''' declared schema.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property PassedBy() As Global.System.Nullable(Of Integer)
         Get
            Return _PassedBy
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _PassedBy = value
         End Set
      End Property

      ''' <summary>
      ''' Nullable int with no foreign key. Nothing in this class fills it in automatically; the
      ''' caller must set it.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Global.System.Nullable(Of Integer)
         Get
            Return _CreatedBy
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _CreatedBy = value
         End Set
      End Property

      ''' <summary>
      ''' Maps to a datetime column (precision 23, scale 3). The setter stores the Date unchanged
      ''' and never stamps the current time itself.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Global.System.Nullable(Of Date)
         Get
            Return _CreatedOn
         End Get
         Set(ByVal value As Global.System.Nullable(Of Date))
            _CreatedOn = value
         End Set
      End Property

      ''' <summary>
      ''' Nullable int with no foreign key. Like CreatedBy, it changes only through this setter or
      ''' the full constructor.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Global.System.Nullable(Of Integer)
         Get
            Return _LastModifiedBy
         End Get
         Set(ByVal value As Global.System.Nullable(Of Integer))
            _LastModifiedBy = value
         End Set
      End Property

      ''' <summary>
      ''' Same datetime mapping as CreatedOn. Setting other properties does not update it, so it
      ''' changes only when assigned directly or through the constructor.
      ''' </summary>
      <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Global.System.Nullable(Of Date)
         Get
            Return _LastModifiedOn
         End Get
         Set(ByVal value As Global.System.Nullable(Of Date))
            _LastModifiedOn = value
         End Set
      End Property

#End Region

   End Class
End Namespace
