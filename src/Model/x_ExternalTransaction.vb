' Holds one row of an external transaction table as nineteen nullable fields, each exposed through
' an Overridable property with an AdDbColumnInfo attribute. The attribute records the backing
' column's name, database type, size, nullability, identity and key flags, and any foreign-key
' table and column. The class itself has no logic. An instance is filled either by the
' parameterless constructor followed by property sets, or by the full constructor, which takes
' every field in declaration order. Getters and setters read and write the fields directly, so a
' value stays exactly as assigned until it is changed.
#Region " Namespaces "
Imports System
Imports Pelravia.DataAccessComponent
#End Region
Namespace Model
''' <summary>
''' The fields are Nullable types or a String reference, so every field of a fresh instance is
''' Nothing, including the ones whose attributes say AllowDbNull:=False. Nothing in this class
''' enforces those flags; a caller that needs them kept must set those properties before the row is
''' written.
''' </summary>
Public Class x_ExternalTransaction
#Region " Constructors "
    ''' <summary>
    ''' Leaves all nineteen fields at Nothing, so the object can be built empty and then filled one
    ''' property at a time.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Parameters are positional and most share the type Nullable(Of Int32), so two swapped id
    ''' arguments still compile and land in the wrong fields. Keep the argument order the same as
    ''' the field order when adding or removing a column. Arguments are stored as given, with no
    ''' validation, and Nothing is accepted for every one of them.
    ''' </summary>
    Public Sub New(ByVal externaltransactionid As System.Nullable(Of System.Int32), ByVal orgelementid As System.Nullable(Of System.Int32), ByVal accountheadid As System.Nullable(Of System.Int32), ByVal accountid As System.Nullable(Of System.Int32), ByVal transactiontype As System.Nullable(Of System.Boolean), ByVal transactionamount As System.Nullable(Of System.Decimal), ByVal modeoftransactioncode As System.Nullable(Of System.Int32), ByVal transactiondescriptionid As System.Nullable(Of System.Int32), ByVal enteredby As System.Nullable(Of System.Int32), ByVal enteredon As System.Nullable(Of System.DateTime), ByVal remarks As String, ByVal acceptedby As System.Nullable(Of System.Int32), ByVal transactionid As System.Nullable(Of System.Int32), ByVal transactiondate As System.Nullable(Of System.DateTime), ByVal source As System.Nullable(Of System.Int32), ByVal createdby As System.Nullable(Of System.Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of System.Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
        ' The attribute marks this column as identity, auto-increment and read-only. The
        ' constructor still stores whatever value is passed in, so that distinction is recorded
        ' only in the attribute metadata.
        _ExternalTransactionId = externaltransactionid
        _OrgElementId = orgelementid
        _AccountHeadId = accountheadid
        _AccountId = accountid
        _TransactionType = transactiontype
        _TransactionAmount = transactionamount
        _ModeOfTransactionCode = modeoftransactioncode
        _TransactionDescriptionId = transactiondescriptionid
        _EnteredBy = enteredby
        _EnteredOn = enteredon
        ' Remarks is the only reference-typed field, so here Nothing is a plain null string rather
        ' than an empty Nullable.
        _Remarks = remarks
        _AcceptedBy = acceptedby
        ' TransactionId is stored separately from ExternalTransactionId; the two values are
        ' independent, and neither is derived from the other here.
        _TransactionId = transactionid
        _TransactionDate = transactiondate
        _Source = source
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        ' Last of the nineteen assignments; a new column needs a parameter here and a matching
        ' field, or the full constructor silently leaves it at Nothing.
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region " Public Properties "
#Region " ExternalTransactionId "
    ''' <summary>
    ''' Backing field for the primary key. It holds Nothing until a value is assigned, either
    ''' directly or through the full constructor.
    ''' </summary>
    Dim _ExternalTransactionId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' Describes an int identity primary key that the database numbers itself. A new unsaved
    ''' instance therefore usually carries Nothing here, and only a value read back from the
    ''' database identifies the row.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="ExternalTransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsReadOnly:=True, IsPrimaryKey:=True, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property ExternalTransactionId() As System.Nullable(Of System.Int32)
        Get
            Return _ExternalTransactionId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            ' The setter stores the value as is, with no change tracking or validation. Because
            ' the property is Overridable, a derived class can add behaviour around the get and
            ' set.
            _ExternalTransactionId = Value
        End Set
    End Property
#End Region
#Region " OrgElementId "
    Dim _OrgElementId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' OrgElementId is declared non-nullable in the database but has no foreign-key information in
    ''' its attribute. A Nothing left in the property conflicts with the column rule once the row is
    ''' written.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property OrgElementId() As System.Nullable(Of System.Int32)
        Get
            Return _OrgElementId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _OrgElementId = Value
        End Set
    End Property
#End Region
#Region " AccountHeadId "
    Dim _AccountHeadId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' Like OrgElementId, AccountHeadId is a required int column with no foreign-key link recorded
    ''' in its attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property AccountHeadId() As System.Nullable(Of System.Int32)
        Get
            Return _AccountHeadId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _AccountHeadId = Value
        End Set
    End Property
#End Region
#Region " AccountId "
    Dim _AccountId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' AccountId is the optional account link: AllowDbNull is True, and the attribute names
    ''' b_Account.AccountId as its foreign-key target. Any non-Nothing value must match an existing
    ''' account row for the database to accept it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False)> _
    Public Overridable Property AccountId() As System.Nullable(Of System.Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _AccountId = Value
        End Set
    End Property
#End Region
#Region " TransactionType "
    ''' <summary>
    ''' A Nullable(Of Boolean) field has three states: True, False and Nothing. The column itself is
    ''' bit with AllowDbNull False, so only the first two can be stored.
    ''' </summary>
    Dim _TransactionType As System.Nullable(Of System.Boolean)
    ''' <summary>
    ''' The bit column takes one of two values; this class gives no meaning to True or False, so the
    ''' meaning comes from the code that sets it.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=1, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Boolean), DataTypeName:=Nothing, NumericPrecision:=255, NumericScale:=255, CoreDbType:="bit", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property TransactionType() As System.Nullable(Of System.Boolean)
        Get
            Return _TransactionType
        End Get
        Set(ByVal Value As System.Nullable(Of System.Boolean))
            _TransactionType = Value
        End Set
    End Property
#End Region
#Region " TransactionAmount "
    Dim _TransactionAmount As System.Nullable(Of System.Decimal)
    ''' <summary>
    ''' TransactionAmount maps to an SQL Server money column, which keeps four decimal places. A
    ''' Decimal with more fractional digits, for example 12.34567, comes back from the database as
    ''' 12.3457 rather than the value that was assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal, ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Decimal), DataTypeName:=Nothing, NumericPrecision:=19, NumericScale:=255, CoreDbType:="money", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property TransactionAmount() As System.Nullable(Of System.Decimal)
        Get
            Return _TransactionAmount
        End Get
        Set(ByVal Value As System.Nullable(Of System.Decimal))
            _TransactionAmount = Value
        End Set
    End Property
#End Region
#Region " ModeOfTransactionCode "
    Dim _ModeOfTransactionCode As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' ModeOfTransactionCode and Source both point at b_Code.CodeId, so both hold ids from the same
    ''' shared code table rather than values of their own.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="ModeOfTransactionCode", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False)> _
    Public Overridable Property ModeOfTransactionCode() As System.Nullable(Of System.Int32)
        Get
            Return _ModeOfTransactionCode
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _ModeOfTransactionCode = Value
        End Set
    End Property
#End Region
#Region " TransactionDescriptionId "
    Dim _TransactionDescriptionId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' TransactionDescriptionId is required and must match a row in x_TransactionDescription, per
    ''' the foreign-key information in the attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=True, FkColumnName:="TransactionDescriptionId", FkTableName:="x_TransactionDescription", ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False)> _
    Public Overridable Property TransactionDescriptionId() As System.Nullable(Of System.Int32)
        Get
            Return _TransactionDescriptionId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _TransactionDescriptionId = Value
        End Set
    End Property
#End Region
#Region " EnteredBy "
    Dim _EnteredBy As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' EnteredBy is required, while the CreatedBy and LastModifiedBy audit columns further down
    ''' accept null, so a row can be saved with only this user reference set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property EnteredBy() As System.Nullable(Of System.Int32)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _EnteredBy = Value
        End Set
    End Property
#End Region
#Region " EnteredOn "
    Dim _EnteredOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' SQL Server datetime keeps time to about 3.33 millisecond steps, so an EnteredOn with finer
    ''' ticks reads back rounded and may not compare equal to the in-memory value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnName:="EnteredOn", ColumnOrdinal:=0, ColumnSize:=8, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property EnteredOn() As System.Nullable(Of System.DateTime)
        Get
            Return _EnteredOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            _EnteredOn = Value
        End Set
    End Property
#End Region
#Region " Remarks "
    ''' <summary>
    ''' The only String field; unlike the Nullable fields, Nothing here is a null reference.
    ''' </summary>
    Dim _Remarks As String
    ''' <summary>
    ''' Remarks maps to a varchar column of size 100. The setter neither trims nor checks length, so
    ''' a longer string is passed through unchanged and is limited only by the database column.
    ''' Being varchar rather than nvarchar, the column is non-Unicode.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=100, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(String), DataTypeName:=Nothing, NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            _Remarks = Value
        End Set
    End Property
#End Region
#Region " AcceptedBy "
    Dim _AcceptedBy As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' AcceptedBy is nullable and has no foreign-key information, so Nothing is a valid stored
    ''' state for this column.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="AcceptedBy", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property AcceptedBy() As System.Nullable(Of System.Int32)
        Get
            Return _AcceptedBy
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _AcceptedBy = Value
        End Set
    End Property
#End Region
#Region " TransactionId "
    Dim _TransactionId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' TransactionId is an optional int. Unlike most other id columns here, its attribute carries
    ''' no foreign-key table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property TransactionId() As System.Nullable(Of System.Int32)
        Get
            Return _TransactionId
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _TransactionId = Value
        End Set
    End Property
#End Region
#Region " TransactionDate "
    Dim _TransactionDate As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' TransactionDate is optional, while EnteredOn is required. A row can have an entry time
    ''' without a transaction date, so code reading this property must handle Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property TransactionDate() As System.Nullable(Of System.DateTime)
        Get
            Return _TransactionDate
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            _TransactionDate = Value
        End Set
    End Property
#End Region
#Region " Source "
    Dim _Source As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' Source is required and, like ModeOfTransactionCode, references b_Code.CodeId.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="Source", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False)> _
    Public Overridable Property Source() As System.Nullable(Of System.Int32)
        Get
            Return _Source
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _Source = Value
        End Set
    End Property
#End Region
#Region " CreatedBy "
    ''' <summary>
    ''' Start of the four audit fields, CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn; all
    ''' four columns allow null.
    ''' </summary>
    Dim _CreatedBy As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' CreatedBy is an optional int with no foreign-key link recorded, so the attribute does not
    ''' restrict which user ids it may hold.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _CreatedBy = Value
        End Set
    End Property
#End Region
#Region " CreatedOn "
    Dim _CreatedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' CreatedOn uses the same datetime column type as EnteredOn, with the same millisecond
    ''' rounding, but nulls are allowed here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            _CreatedOn = Value
        End Set
    End Property
#End Region
#Region " LastModifiedBy "
    Dim _LastModifiedBy As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are independent fields. Setting one does not update the
    ''' other, so a caller recording a change sets both.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(Int32), DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, CoreDbType:="int", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of System.Int32))
            _LastModifiedBy = Value
        End Set
    End Property
#End Region
#Region " LastModifiedOn "
    Dim _LastModifiedOn As System.Nullable(Of System.DateTime)
    ''' <summary>
    ''' LastModifiedOn is the last column described; a new column needs its own field, attributed
    ''' property and constructor parameter to match the existing pattern.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataType:=GetType(DateTime), DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, CoreDbType:="datetime", ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), IsPrimaryKey:=False, IsForeignKey:=False, ColumnDescription:="", IsUnique:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of System.DateTime))
            ' Plain assignment, like every other setter in the class, so the stored value is
            ' exactly what the caller passed, including Nothing.
            _LastModifiedOn = Value
        End Set
    End Property
#End Region
#End Region
End Class
End Namespace
