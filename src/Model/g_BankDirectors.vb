' Holds one bank director record as plain properties over private backing fields, with no logic
' beyond storing and returning values. Each property carries an AdDbColumnInfoAttribute that
' records the matching column's name, type, size, nullability and key or foreign-key details.
' Values arrive either through the ten-argument constructor or through the property setters, and
' both write the same fields. Nothing in the class checks a value against its column metadata, so
' length, null and date-order rules hold only if callers keep them.
Imports System.ComponentModel

Imports AdDataAccessComponent

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a subclass can wrap any getter or setter. Because
    ''' properties read only their own field, no member depends on another or on call order.
    ''' </summary>
    Public Class g_BankDirectors

        ''' <summary>
        ''' Leaves every field unset: the nullable numbers and dates have no value and Code and Name
        ''' are Nothing, so an instance built here breaks the non-null rules of Code and Name until
        ''' they are set.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are positional and several neighbours share a type, so swapping createdon with
        ''' lastmodifiedon or the two work period dates still compiles and silently stores them in
        ''' the wrong fields. Values are copied into the fields as given, with no checks; an end
        ''' date earlier than the start date is accepted.
        ''' </summary>
        Public Sub New(ByVal bankdirectorid As Nullable(Of Int32), ByVal code As String, ByVal name As String, ByVal addressid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of Date), ByVal workperiodstartdate As Nullable(Of Date), ByVal workperiodenddate As Nullable(Of Date))
            _BankDirectorId = bankdirectorid
            _Code = code
            _Name = name
            _AddressId = addressid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _WorkPeriodStartDate = workperiodstartdate
            _WorkPeriodEndDate = workperiodenddate
        End Sub

        ''' <summary>
        ''' The metadata marks this column as primary key, identity, auto-increment and read-only
        ''' with no nulls allowed. The property is still nullable with a public setter, so an
        ''' instance can exist with no id, and the class does not stop callers assigning one.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BankDirectorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property BankDirectorId() As Nullable(Of Int32)
            Get

                Return _BankDirectorId

            End Get

            Set(ByVal value As Nullable(Of Int32))
                _BankDirectorId = value
            End Set

        End Property
        ''' <summary>
        ''' Backing field shared by the property and the full constructor; it is the only place the
        ''' id is kept.
        ''' </summary>
        Private _BankDirectorId As Nullable(Of Int32)

        ''' <summary>
        ''' The metadata gives a varchar column of size 20 that disallows nulls. The setter stores
        ''' any string unchanged, so a 25-character code or Nothing is held in the object without
        ''' complaint.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Code() As String
            Get

                Return _Code

            End Get

            Set(ByVal value As String)
                _Code = value
            End Set

        End Property
        ''' <summary>
        ''' Written only by the Code setter and the full constructor.
        ''' </summary>
        Private _Code As String

        ''' <summary>
        ''' Same shape as Code but with size 100: a non-null varchar that the setter neither trims
        ''' nor length-checks.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Name() As String
            Get

                Return _Name

            End Get

            Set(ByVal value As String)
                _Name = value
            End Set

        End Property
        Private _Name As String

        ''' <summary>
        ''' The only column the metadata marks as a foreign key, pointing at AddressId in
        ''' g_hoAddress. It allows nulls, so an instance with no address is valid as far as this
        ''' class goes.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="g_hoAddress", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property AddressId() As Nullable(Of Int32)
            Get

                Return _AddressId

            End Get

            Set(ByVal value As Nullable(Of Int32))
                _AddressId = value
            End Set

        End Property
        Private _AddressId As Nullable(Of Int32)

        ''' <summary>
        ''' Nullable int column with no key role. Nothing in the class fills it in automatically; it
        ''' changes only when a caller sets it or passes it to the constructor.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get

                Return _CreatedBy

            End Get

            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set

        End Property
        Private _CreatedBy As Nullable(Of Int32)

        ''' <summary>
        ''' Mapped to a datetime column with precision 23 and scale 3. A Date held here keeps
        ''' whatever ticks the caller gives it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get

                Return _CreatedOn

            End Get

            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set

        End Property
        ''' <summary>
        ''' Stays without a value unless set, since no member stamps a creation time.
        ''' </summary>
        Private _CreatedOn As Nullable(Of Date)

        ''' <summary>
        ''' Set independently of CreatedBy. The class never copies one into the other or updates it
        ''' when other properties change.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get

                Return _LastModifiedBy

            End Get

            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set

        End Property
        Private _LastModifiedBy As Nullable(Of Int32)

        ''' <summary>
        ''' Like CreatedOn, a nullable datetime that the class never refreshes. A setter call on
        ''' another property leaves this value as it was.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get

                Return _LastModifiedOn

            End Get

            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set

        End Property
        Private _LastModifiedOn As Nullable(Of Date)

        ''' <summary>
        ''' Start of the work period. It is nullable, so an open-ended or unknown start is
        ''' represented by no value rather than a sentinel date.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="WorkPeriodStartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property WorkPeriodStartDate() As Nullable(Of Date)
            Get

                Return _WorkPeriodStartDate

            End Get

            Set(ByVal value As Nullable(Of Date))
                _WorkPeriodStartDate = value
            End Set

        End Property
        Private _WorkPeriodStartDate As Nullable(Of Date)

        ''' <summary>
        ''' End of the work period, also nullable. No rule ties it to WorkPeriodStartDate: for
        ''' example, a start of 2 March with an end of 1 March is stored as given. Callers must
        ''' check the order themselves.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="WorkPeriodEndDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property WorkPeriodEndDate() As Nullable(Of Date)
            Get

                Return _WorkPeriodEndDate

            End Get

            Set(ByVal value As Nullable(Of Date))
                _WorkPeriodEndDate = value
            End Set

        End Property
        ''' <summary>
        ''' Last backing field. Any new column needs a field, an attributed property and, if it
        ''' should be set at construction, a new constructor argument.
        ''' </summary>
        Private _WorkPeriodEndDate As Nullable(Of Date)


    End Class
End Namespace
