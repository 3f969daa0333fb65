' Holds one nominee row as a plain in-memory record with sixteen private backing fields, two
' constructors and one read/write property per field. Each property carries an
' AdDbColumnInfoAttribute describing its matching database column: name, DbType, size,
' nullability, key and foreign-key links. Code that reads these attributes through reflection can
' use them to map the object to the table and back. No member validates or transforms data, since
' getters return the backing field and setters overwrite it. Any rule recorded in an attribute,
' such as a non-null column, therefore holds only if the caller supplies a fitting value.
Namespace Model
''' <summary>
''' The class declares no base type or interface, so it carries no change tracking and compares by
''' reference.
''' </summary>
Public Class b_Nominee
    ''' <summary>
    ''' Every value-type field is Nullable, so an unset field reads as Nothing rather than 0 or
    ''' Date.MinValue. That keeps "never assigned" distinct from a real zero or date.
    ''' </summary>
    Private _NomineeId As System.Nullable(Of Integer)
    Private _AccountId As System.Nullable(Of Integer)
    Private _SrNo As System.Nullable(Of Integer)
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, until a constructor or setter
    ''' assigns them.
    ''' </summary>
    Private _Name1 As String
    Private _Name2 As String
    Private _Name3 As String
    Private _AddressId As System.Nullable(Of Integer)
    Private _DateOfBirth As System.Nullable(Of Date)
    Private _Percentage As System.Nullable(Of Decimal)
    Private _Witness1 As String
    Private _Witness2 As String
    Private _RelationCode As System.Nullable(Of Integer)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    ''' <summary>
    ''' Leaves every field at its default: Nullable fields have no value and strings are Nothing.
    ''' Before such an object stands for a complete row, callers must set the properties whose
    ''' attributes say AllowDbNull:=False (AccountId, SrNo, Name1, AddressId, RelationCode).
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are positional and follow the field order exactly. Many neighbours share a type,
    ''' such as the Nullable(Of Integer) trio nomineeid, accountid, srno or the three name strings,
    ''' so a swapped pair still compiles and silently lands in the wrong column.
    ''' </summary>
    Public Sub New(ByVal nomineeid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal srno As System.Nullable(Of Integer), ByVal name1 As String, ByVal name2 As String, ByVal name3 As String, ByVal addressid As System.Nullable(Of Integer), ByVal dateofbirth As System.Nullable(Of Date), ByVal percentage As System.Nullable(Of Decimal), ByVal witness1 As String, ByVal witness2 As String, ByVal relationcode As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        ' Each argument is stored as given, with no checks, so Nothing is accepted even for
        ' columns marked non-null.
        Me._NomineeId = nomineeid
        Me._AccountId = accountid
        Me._SrNo = srno
        Me._Name1 = name1
        Me._Name2 = name2
        Me._Name3 = name3
        Me._AddressId = addressid
        Me._DateOfBirth = dateofbirth
        Me._Percentage = percentage
        Me._Witness1 = witness1
        Me._Witness2 = witness2
        Me._RelationCode = relationcode
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    ''' <summary>
    ''' Marks the key column: IsPrimaryKey, IsIdentity and IsAutoIncrement are True and IsReadOnly
    ''' is True. The value is therefore expected to be produced by the database on insert rather
    ''' than chosen by callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NomineeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property NomineeId() As System.Nullable(Of Integer)
        Get
            Return Me._NomineeId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The setter still accepts any value. The read-only flag lives only in the attribute
            ' and is not enforced by this property.
            Me._NomineeId = value
        End Set
    End Property
    ''' <summary>
    ''' IsForeignKey with FkTableName b_Account and FkColumnName AccountId ties each nominee to an
    ''' existing account row. The column is non-null, so a nominee row needs a valid account id
    ''' before it is stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return Me._AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._AccountId = value
        End Set
    End Property
    ''' <summary>
    ''' Plain non-null int with no key or uniqueness flags, so nothing here prevents two nominees of
    ''' one account from sharing a SrNo.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SrNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property SrNo() As System.Nullable(Of Integer)
        Get
            Return Me._SrNo
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._SrNo = value
        End Set
    End Property
    ''' <summary>
    ''' Name1 is the only name column with AllowDbNull:=False. Its varchar column is sized 100, so
    ''' longer text does not fit the column as described.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name1() As String
        Get
            Return Me._Name1
        End Get
        Set(ByVal value As String)
            Me._Name1 = value
        End Set
    End Property
    ''' <summary>
    ''' Name2 and Name3 allow null, so leaving them Nothing matches the column description, unlike
    ''' Name1.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name2() As String
        Get
            Return Me._Name2
        End Get
        Set(ByVal value As String)
            Me._Name2 = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name3() As String
        Get
            Return Me._Name3
        End Get
        Set(ByVal value As String)
            Me._Name3 = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to b_Address.AddressId and non-null, so the address row must exist and its id be
    ''' set here before the nominee row is written.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="b_Address", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property AddressId() As System.Nullable(Of Integer)
        Get
            Return Me._AddressId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._AddressId = value
        End Set
    End Property
    ''' <summary>
    ''' Mapped to a SQL datetime column (precision 23, scale 3) and nullable, so Nothing stands for
    ''' an unknown date of birth.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateOfBirth", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property DateOfBirth() As System.Nullable(Of Date)
        Get
            Return Me._DateOfBirth
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            Me._DateOfBirth = value
        End Set
    End Property
    ''' <summary>
    ''' The column is numeric with NumericPrecision 18 and NumericScale 0, which describes whole
    ''' numbers only. A Decimal such as 33.5 held in memory therefore has more scale than the column
    ''' description allows. The column allows null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")>
    Public Overridable Property Percentage() As System.Nullable(Of Decimal)
        Get
            Return Me._Percentage
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._Percentage = value
        End Set
    End Property
    ''' <summary>
    ''' Witness1 and Witness2 are optional varchar columns of size 100, each stored independently
    ''' with no link between them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Witness1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Witness1() As String
        Get
            Return Me._Witness1
        End Get
        Set(ByVal value As String)
            Me._Witness1 = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Witness2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property Witness2() As String
        Get
            Return Me._Witness2
        End Get
        Set(ByVal value As String)
            Me._Witness2 = value
        End Set
    End Property
    ''' <summary>
    ''' Non-null int with no foreign-key link in its attribute, so the attribute records no table
    ''' that the code must match.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RelationCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property RelationCode() As System.Nullable(Of Integer)
        Get
            Return Me._RelationCode
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._RelationCode = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy and CreatedOn are nullable columns that nothing in this class fills automatically;
    ''' whoever saves the row must assign them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same datetime mapping as DateOfBirth, so values are kept at the precision of a SQL
    ''' datetime column when stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are also nullable and not updated by any setter here.
    ''' Changing another property leaves them untouched until a caller sets them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Like every setter in the class, this one is Overridable, so a derived class can
            ' replace it to react to or block assignments.
            Me._LastModifiedOn = value
        End Set
    End Property
End Class
End Namespace
