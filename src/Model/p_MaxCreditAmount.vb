' Holds one record of a maximum credit amount for a credit type, effective from an applicable
' date, together with a status and four audit fields. Each value is kept in a Nullable or String
' field that starts as Nothing, so a column that was never assigned stays distinct from zero or a
' real date. Each public property pairs its field with an AdDbColumnInfoAttribute describing the
' matching database column: its type, size, nullability and key role. The class does no
' validation, so the column rules in those attributes must be met by whoever fills and saves the
' object.
Imports AdDataAccessComponent


Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can add checks or side effects to any get
    ''' or set without changing how the metadata is attached.
    ''' </summary>
    Public Class p_MaxCreditAmount

#Region "Declarations"

        ''' <summary>
        ''' All ten fields begin as Nothing; the parameterless constructor leaves them that way, and
        ''' only the property setters or the full constructor change them.
        ''' </summary>
        Private _MaxCreditAmountId As Nullable(Of Integer) = Nothing
        Private _CreditTypeId As Nullable(Of Integer) = Nothing
        Private _Amount As Nullable(Of Decimal) = Nothing
        Private _ApplicableDate As Nullable(Of Date) = Nothing
        Private _Remarks As String = Nothing
        Private _Status As Nullable(Of Integer) = Nothing
        Private _CreatedBy As Nullable(Of Integer) = Nothing
        Private _CreatedOn As Nullable(Of Date) = Nothing
        Private _LastModifiedBy As Nullable(Of Integer) = Nothing
        Private _LastModifiedOn As Nullable(Of Date) = Nothing

#End Region


#Region "Constructors"

        ''' <summary>
        ''' Creates an empty instance whose fields are all Nothing, for code that fills the
        ''' properties one at a time.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Arguments are positional and copied as given, Nothing included, with no checks. Several
        ''' share a type, so swapping createdby and lastmodifiedby (both Integer?) or createdon and
        ''' lastmodifiedon (both Date?) compiles and silently stores the wrong audit values.
        ''' </summary>
        Public Sub New(ByVal maxcreditamountid As Nullable(Of Integer), ByVal credittypeid As Nullable(Of Integer), ByVal amount As Nullable(Of Decimal), ByVal applicabledate As Nullable(Of Date), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))

            ' The identifier is only carried here; its attribute marks the column as identity and
            ' read-only, so the database, not this value, decides it for a new row.
            _MaxCreditAmountId = maxcreditamountid

            _CreditTypeId = credittypeid

            _Amount = amount

            _ApplicableDate = applicabledate

            _Remarks = remarks

            _Status = status

            _CreatedBy = createdby

            _CreatedOn = createdon

            _LastModifiedBy = lastmodifiedby

            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region


#Region "Public Properties"


        ''' <summary>
        ''' The primary key column is identity, auto-increment and read-only, and it does not allow
        ''' nulls in the table. An object that has not been saved yet normally holds Nothing here
        ''' until a stored row supplies the value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MaxCreditAmountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property MaxCreditAmountId() As Nullable(Of Integer)
            Get
                Return _MaxCreditAmountId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _MaxCreditAmountId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a foreign key to the CreditTypeId column of p_CreditType, not nullable.
        ''' Where that key is enforced, a value with no matching row in p_CreditType cannot be
        ''' stored.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreditTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CreditTypeId", FkTableName:="p_CreditType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreditTypeId() As Nullable(Of Integer)
            Get
                Return _CreditTypeId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreditTypeId = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to a money column (precision 19), which keeps four decimal places. A Decimal with
        ''' more places, such as 1500.12345, loses the extra digits when stored. The column does not
        ''' allow nulls, so Nothing here cannot be written as is.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Amount() As Nullable(Of Decimal)
            Get
                Return _Amount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                _Amount = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to a datetime column, whose range starts in the year 1753. Date.MinValue, or any
        ''' earlier date, cannot be stored. Sub-second parts are held only to that type's coarser
        ''' precision.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ApplicableDate() As Nullable(Of Date)
            Get
                Return _ApplicableDate
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _ApplicableDate = Value
            End Set
        End Property


        ''' <summary>
        ''' This is the only non-audit column that allows nulls, so Nothing is a valid value here.
        ''' The column is varchar of size 255, and this property does not trim longer strings.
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

        ''' <summary>
        ''' Not nullable in the table and without a declared default, so a value must be set before
        ''' the record is written. The meaning of each number is not defined in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property Status() As Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _Status = Value
            End Set
        End Property

        ''' <summary>
        ''' This audit column allows nulls and declares no foreign key. Nothing in this class sets
        ''' it automatically.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Its attribute is the only one in the class that declares a default value, so this audit
        ''' column is the one the table can fill itself when an insert leaves it out.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Like the other audit fields, this one allows nulls and is never stamped by the class. A
        ''' caller that updates the record must set it along with LastModifiedOn.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to datetime like ApplicableDate, so the same lower bound applies. It stays
        ''' Nothing until some caller assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region


    End Class

End Namespace
