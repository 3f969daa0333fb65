' Holds one row of a daily-agent client account table as a plain in-memory object, with each
' column exposed as a property over a private backing field. Each property carries an
' AdDbColumnInfo attribute that records the column name, database type, size, nullability and key
' or foreign-key links, so the column description sits next to the property it describes. Values
' come in either through the full constructor, which writes all twenty-two fields at once, or
' through the individual setters after the empty constructor. Getters hand the stored value back
' unchanged. No property validates or transforms its value, and no state is shared between
' instances. The SqlTypes import is needed for the GetType(SqlInt32), SqlString, SqlMoney and
' SqlDateTime arguments in the attributes.
Imports System.Data.SqlTypes


Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can intercept reads and writes of any
    ''' column. The fields themselves are private, so a derived class can reach stored values only
    ''' through the properties.
    ''' </summary>
    Public Class b_DailyAgentClientAccount

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, so each nullable property reports no value and each
        ''' string is Nothing until a setter runs. A caller building a row this way must fill the
        ''' columns whose attribute says AllowDbNull False itself, because nothing in this class
        ''' checks them.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameters run in the same order as the properties below, from the identity key through
        ''' the audit columns. Because Visual Basic identifiers ignore case, each lowercase
        ''' parameter has the same name as a property, and inside this constructor the parameter
        ''' takes precedence. Assigning through the Me._ fields therefore targets the storage
        ''' directly, which also means overridden setters in a derived class are not run during
        ''' construction.
        ''' </summary>
        Public Sub New(ByVal dailyagentclientaccountid As System.Nullable(Of Integer), ByVal dailyagentguarantorid As System.Nullable(Of Integer), ByVal accountnumber As System.Nullable(Of Integer), ByVal name As String, ByVal accountstatuscode As System.Nullable(Of Integer), ByVal category As System.Nullable(Of Integer), ByVal opendate As System.Nullable(Of DateTime), ByVal closedate As System.Nullable(Of DateTime), ByVal openingbalance As System.Nullable(Of Decimal), ByVal balance As System.Nullable(Of Decimal), ByVal address As String, ByVal city As String, ByVal pin As System.Nullable(Of Integer), ByVal telephone As String, ByVal pannumber As String, ByVal loanaccountnumber As System.Nullable(Of Integer), ByVal enteredby As System.Nullable(Of Integer), ByVal passedby As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            Me._DailyAgentClientAccountId = dailyagentclientaccountid
            Me._DailyAgentGuarantorId = dailyagentguarantorid
            Me._AccountNumber = accountnumber
            Me._Name = name
            Me._AccountStatusCode = accountstatuscode
            Me._Category = category
            Me._OpenDate = opendate
            Me._CloseDate = closedate
            Me._OpeningBalance = openingbalance
            Me._Balance = balance
            Me._Address = address
            Me._City = city
            Me._Pin = pin
            Me._Telephone = telephone
            Me._PANNumber = pannumber
            Me._LoanAccountNumber = loanaccountnumber
            Me._EnteredBy = enteredby
            Me._PassedBy = passedby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public Properties"
        ''' <summary>
        ''' The attribute marks this column as identity, auto-increment, read-only and primary key,
        ''' which describes a value generated by the database. The property still has a public
        ''' setter and accepts any value, including Nothing, which is what it holds after the empty
        ''' constructor.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentClientAccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DailyAgentClientAccountId() As System.Nullable(Of Integer)
            Get
                Return Me._DailyAgentClientAccountId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DailyAgentClientAccountId = value
            End Set
        End Property
        ''' <summary>
        ''' Nullable so that a row not yet stored can be told apart from one that has a key:
        ''' HasValue is False until a key is assigned.
        ''' </summary>
        Private _DailyAgentClientAccountId As System.Nullable(Of Integer)


        ''' <summary>
        ''' The attribute records a foreign key to DailyAgentGuarantorId in b_DailyAgentGuarantor
        ''' and a column that does not allow nulls. The Nullable(Of Integer) type still lets the
        ''' property hold Nothing in memory, and the gap between the two is not checked here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DailyAgentGuarantorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DailyAgentGuarantorId", FkTableName:="b_DailyAgentGuarantor", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DailyAgentGuarantorId() As System.Nullable(Of Integer)
            Get
                Return Me._DailyAgentGuarantorId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DailyAgentGuarantorId = value
            End Set
        End Property
        Private _DailyAgentGuarantorId As System.Nullable(Of Integer)


        ''' <summary>
        ''' Separate from the identity key above: this is its own non-null int column. The attribute
        ''' does not mark it unique, so as far as this metadata says, two rows may carry the same
        ''' number.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountNumber() As System.Nullable(Of Integer)
            Get
                Return Me._AccountNumber
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AccountNumber = value
            End Set
        End Property
        Private _AccountNumber As System.Nullable(Of Integer)


        ''' <summary>
        ''' Described as a non-null varchar of 100 characters. The setter neither trims nor checks
        ''' length, so a 150-character string or Nothing passes through unchanged, and any limit is
        ''' applied only where the value is written out.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property
        Private _Name As String


        ''' <summary>
        ''' Holds a CodeId from b_Code rather than any status text. Turning the number into a
        ''' meaning needs a lookup in that table, because this class stores only the integer.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountStatusCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountStatusCode() As System.Nullable(Of Integer)
            Get
                Return Me._AccountStatusCode
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._AccountStatusCode = value
            End Set
        End Property
        Private _AccountStatusCode As System.Nullable(Of Integer)


        ''' <summary>
        ''' A plain non-null int with no foreign key recorded, unlike AccountStatusCode. Nothing
        ''' here limits which integers are acceptable.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Category", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Category() As System.Nullable(Of Integer)
            Get
                Return Me._Category
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._Category = value
            End Set
        End Property
        Private _Category As System.Nullable(Of Integer)


        ''' <summary>
        ''' Maps to a SQL datetime column, described with precision 23 and scale 3. That type keeps
        ''' time only to about three milliseconds, so finer fractions of a .NET DateTime are rounded
        ''' once stored and will not come back identical when read.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="OpenDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property OpenDate() As System.Nullable(Of DateTime)
            Get
                Return Me._OpenDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._OpenDate = value
            End Set
        End Property
        Private _OpenDate As System.Nullable(Of DateTime)


        ''' <summary>
        ''' Unlike OpenDate, this column allows nulls, so Nothing here is a valid stored state. The
        ''' class does not require CloseDate to be later than OpenDate.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CloseDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CloseDate() As System.Nullable(Of DateTime)
            Get
                Return Me._CloseDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CloseDate = value
            End Set
        End Property
        Private _CloseDate As System.Nullable(Of DateTime)


        ''' <summary>
        ''' A SQL money column carried as Decimal through SqlMoney. Money keeps four decimal places,
        ''' so a Decimal of 10.12345 would be stored as 10.1235. Nullable in both the column
        ''' metadata and the .NET type.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OpeningBalance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
        Public Overridable Property OpeningBalance() As System.Nullable(Of Decimal)
            Get
                Return Me._OpeningBalance
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._OpeningBalance = value
            End Set
        End Property
        Private _OpeningBalance As System.Nullable(Of Decimal)


        ''' <summary>
        ''' Stored on its own with the same money mapping as OpeningBalance. No property here
        ''' derives Balance from OpeningBalance or updates one when the other changes, so keeping
        ''' them consistent is up to the callers.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Balance", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Balance() As System.Nullable(Of Decimal)
            Get
                Return Me._Balance
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._Balance = value
            End Set
        End Property
        Private _Balance As System.Nullable(Of Decimal)


        ''' <summary>
        ''' Nullable varchar of up to 100 characters. As with Name, the length is only described in
        ''' the attribute and is not enforced by the setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Address() As String
            Get
                Return Me._Address
            End Get
            Set(ByVal value As String)
                Me._Address = value
            End Set
        End Property
        Private _Address As String


        ''' <summary>
        ''' Nullable varchar of up to 50 characters. It is kept independent of Address and Pin, with
        ''' no cross-check between them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="City", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property City() As String
            Get
                Return Me._City
            End Get
            Set(ByVal value As String)
                Me._City = value
            End Set
        End Property
        Private _City As String


        ''' <summary>
        ''' Held as a nullable int rather than text. A value read back is therefore a number, and
        ''' any leading zeros in the original input are not kept.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Pin", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Pin() As System.Nullable(Of Integer)
            Get
                Return Me._Pin
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._Pin = value
            End Set
        End Property
        Private _Pin As System.Nullable(Of Integer)


        ''' <summary>
        ''' Kept as a string in a varchar of up to 50 characters, so spaces, dashes or a leading
        ''' plus sign are stored exactly as given. No format is checked.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Telephone", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Telephone() As String
            Get
                Return Me._Telephone
            End Get
            Set(ByVal value As String)
                Me._Telephone = value
            End Set
        End Property
        Private _Telephone As String


        ''' <summary>
        ''' Nullable varchar of up to 20 characters. The setter stores the string as given, without
        ''' changing case or checking its format.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PANNumber", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property PANNumber() As String
            Get
                Return Me._PANNumber
            End Get
            Set(ByVal value As String)
                Me._PANNumber = value
            End Set
        End Property
        Private _PANNumber As String


        ''' <summary>
        ''' Although the name suggests an account number, the attribute records a foreign key to
        ''' AccountId in b_Account, so the value is that table's key. It is nullable, so a row may
        ''' have no linked loan account.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanAccountNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanAccountNumber() As System.Nullable(Of Integer)
            Get
                Return Me._LoanAccountNumber
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LoanAccountNumber = value
            End Set
        End Property
        Private _LoanAccountNumber As System.Nullable(Of Integer)


        ''' <summary>
        ''' The only user-stamp column here described as non-null. No foreign key is recorded, so
        ''' nothing in the metadata ties it to a user table.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
            Get
                Return Me._EnteredBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._EnteredBy = value
            End Set
        End Property
        Private _EnteredBy As System.Nullable(Of Integer)


        ''' <summary>
        ''' Nullable int with no foreign key recorded. Unlike EnteredBy, it may stay Nothing on a
        ''' stored row.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As System.Nullable(Of Integer)
            Get
                Return Me._PassedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._PassedBy = value
            End Set
        End Property
        Private _PassedBy As System.Nullable(Of Integer)


        ''' <summary>
        ''' The audit columns from here to the end all allow nulls. Nothing in this class stamps
        ''' them: they change only when the constructor or a setter is given a value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property
        Private _CreatedBy As System.Nullable(Of Integer)


        ''' <summary>
        ''' Same datetime mapping as OpenDate, so the stored time is rounded to about three
        ''' milliseconds. It is never set automatically when an instance is created.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property
        Private _CreatedOn As System.Nullable(Of DateTime)


        ''' <summary>
        ''' Nullable int with no foreign key recorded. The class does not update it when other
        ''' properties change.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property
        Private _LastModifiedBy As System.Nullable(Of Integer)


        ''' <summary>
        ''' Last of the twenty-two columns and the last constructor parameter. Like CreatedOn, it is
        ''' never refreshed by the setters of other properties, so it keeps whatever value was last
        ''' assigned to it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property
        ''' <summary>
        ''' Backing store for LastModifiedOn. Like every field here it is declared after its
        ''' property, which Visual Basic allows because member order in a class does not matter.
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)


#End Region

    End Class
End Namespace
