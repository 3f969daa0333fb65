' Holds one loan employer detail record as nine nullable fields behind matching properties, with
' no logic beyond storing and returning values. Each property carries an AdDbColumnInfo attribute
' from the imported Pelravia.Data namespace that describes its column: name, database type, size,
' nullability, and key or foreign-key role. Callers either build an empty object and fill it
' through the setters, or pass all nine values to the full constructor at once. No member
' validates input or fills any value automatically.
Imports Pelravia.Data
Namespace Model


    Public Class c_LoanEmployerDetail

#Region "Private Variables"
        ''' <summary>
        ''' Every field starts as Nothing, and nothing in the class assigns a default. This lets
        ''' code tell a value that was never set from a stored zero or a blank string.
        ''' </summary>
        Private _LoanEmployerDetailId As Nullable(Of Int32)
        Private _AccountId As Nullable(Of Int32)
        ''' <summary>
        ''' Both string fields stay Nothing until assigned. Code reading EmployerName or
        ''' EmployerContactPerson from a fresh instance must allow for a null reference, not an
        ''' empty string.
        ''' </summary>
        Private _EmployerName As [String]
        Private _EmployerContactPerson As [String]
        Private _AddressId As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Leaves all nine fields Nothing, so an object built this way has no identity, account or
        ''' address until the properties are set.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Copies arguments by position. Four of them share the type Nullable(Of Int32), so
        ''' swapping accountid, addressid, createdby or lastmodifiedby at a call site still compiles
        ''' and silently stores the wrong ids.
        ''' </summary>
        Public Sub New(ByVal loanemployerdetailid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal employername As [String], ByVal employercontactperson As [String], ByVal addressid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), _
                        ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _LoanEmployerDetailId = loanemployerdetailid
            _AccountId = accountid
            _EmployerName = employername
            _EmployerContactPerson = employercontactperson
            _AddressId = addressid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Marked as the identity, auto-increment, read-only primary key. The property still has a
        ''' public setter, so any caller can overwrite the id in memory. On a new object it stays
        ''' Nothing until a value is assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanEmployerDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
          IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), _
          IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, _
          FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanEmployerDetailId() As Nullable(Of Int32)
            Get
                ' Nullable(Of Int32) is a value type, so the caller receives a copy. Changing that
                ' copy does not touch the stored field.
                Dim result As Nullable(Of Int32) = _LoanEmployerDetailId
                Return result
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LoanEmployerDetailId = Value
            End Set
        End Property


        ''' <summary>
        ''' Declared as a foreign key to AccountId in b_Account, with AllowDbNull False. The
        ''' property itself still accepts Nothing, so the non-null rule is carried only by the
        ''' attribute, not enforced here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", _
        FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Dim result As Nullable(Of Int32) = _AccountId
                Return result
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _AccountId = Value
            End Set
        End Property


        ''' <summary>
        ''' The attribute gives varchar with ColumnSize 100 and AllowDbNull False. The setter checks
        ''' neither limit: a 120-character name or Nothing is stored exactly as given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="EmployerName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property EmployerName() As [String]
            Get
                Dim result As [String] = _EmployerName
                Return result
            End Get
            Set(ByVal Value As [String])
                _EmployerName = Value
            End Set
        End Property


        ''' <summary>
        ''' Unlike EmployerName, this column allows nulls, and its declared size is smaller at 50.
        ''' Nothing is therefore an expected value here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="EmployerContactPerson", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property EmployerContactPerson() As [String]
            Get
                Dim result As [String] = _EmployerContactPerson
                Return result
            End Get
            Set(ByVal Value As [String])
                _EmployerContactPerson = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a non-nullable foreign key to AddressId in b_Address. As with AccountId,
        ''' only the attribute states the link; the property keeps whatever id it is given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
        IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
        IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", _
        FkTableName:="b_Address", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AddressId() As Nullable(Of Int32)
            Get
                Dim result As Nullable(Of Int32) = _AddressId
                Return result
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _AddressId = Value
            End Set
        End Property



        ''' <summary>
        ''' The first of four audit values. This one and LastModifiedBy are plain nullable ints with
        ''' IsForeignKey False, so the attributes tie them to no other table.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Dim result As Nullable(Of Int32) = _CreatedBy
                Return result
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Declared as a datetime with precision 23 and scale 3. The class never stamps this value
        ''' itself, so it remains Nothing unless the constructor or setter supplies it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Dim result As Nullable(Of DateTime) = _CreatedOn
                Return result
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property


        ''' <summary>
        ''' Set independently of CreatedBy. Nothing in the class keeps the two audit user ids
        ''' consistent with each other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Dim result As Nullable(Of Int32) = _LastModifiedBy
                Return result
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Like CreatedOn, this is only stored, never updated on change. Modifying other properties
        ''' leaves LastModifiedOn unchanged unless the caller sets it too.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
         IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), _
         IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Dim result As Nullable(Of DateTime) = _LastModifiedOn
                Return result
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                ' Every setter in the class is a plain assignment, with no change tracking, events
                ' or validation. Replacing a value leaves no record of the earlier one.
                _LastModifiedOn = Value
            End Set
        End Property
#End Region

    End Class
End Namespace
