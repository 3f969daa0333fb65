' Holds one row of a book-debt security table: an identity key, an account, an as-on date, three
' money amounts, a description, remarks and four audit fields. Each value lives in a private field
' behind an Overridable property, and each property's AdDbColumnInfoAttribute records the column
' name, type, size, nullability and key role used for mapping. Instances are filled either by the
' full constructor, which copies its twelve arguments straight into the fields, or by the setters
' afterwards, in any order. No property computes, validates or relates one amount to another.
Imports System
Imports System.Data
Imports Pelravia.Enterpriselibrary.Data
Imports Pelravia.Model.Data
Namespace Model
''' <summary>
''' State and mapping only; anything else the object does comes from AdEntity.
''' </summary>
Public Class c_SecurityBookDebt
    Inherits AdEntity
    ''' <summary>
    ''' Starts as Nothing from the parameterless constructor; its column is an identity, numbered by
    ''' the database.
    ''' </summary>
    Private _SecurityBookDebtId As System.Nullable(Of Integer)
    ''' <summary>
    ''' The field is Nullable although the AccountId column is marked not-null, so the field's type
    ''' alone does not ensure an account is present.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Integer)
    ''' <summary>
    ''' AsOnDate allows null, so the metadata accepts an entry with no as-on date.
    ''' </summary>
    Private _AsOnDate As System.Nullable(Of Date)
    ''' <summary>
    ''' Debtor, Creditor and Value are stored side by side with no arithmetic between them; setting
    ''' one never changes the others.
    ''' </summary>
    Private _Debtor As System.Nullable(Of Decimal)
    Private _Creditor As System.Nullable(Of Decimal)
    Private _Description As String
    ''' <summary>
    ''' The audit fields are plain values supplied by the caller; nothing here fills in the current
    ''' user or time.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of Date)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of Date)
    Private _Value As System.Nullable(Of Decimal)
    Private _Remarks As String
    ''' <summary>
    ''' Leaves every field at Nothing until a setter is called.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Three Decimal amounts take positions four, five and eleven, so debtor and creditor in
    ''' particular can be swapped without a compile error. The parameter named value is the input
    ''' for the Value column, not a setter's value.
    ''' </summary>
    Public Sub New(ByVal securitybookdebtid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal asondate As System.Nullable(Of Date), ByVal debtor As System.Nullable(Of Decimal), ByVal creditor As System.Nullable(Of Decimal), ByVal description As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal value As System.Nullable(Of Decimal), ByVal remarks As String)
        ' Fields are assigned directly, so overridden setters in a derived class are bypassed
        ' during construction.
        _SecurityBookDebtId = securitybookdebtid
        _AccountId = accountid
        _AsOnDate = asondate
        _Debtor = debtor
        _Creditor = creditor
        _Description = description
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        ' Here value is the constructor argument for the Value column, not the Value property
        ' itself.
        _Value = value
        _Remarks = remarks
    End Sub
    ''' <summary>
    ''' Declares SecurityBookDebtId as the primary key and an identity, auto-increment, read-only,
    ''' not-null column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecurityBookDebtId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecurityBookDebtId() As System.Nullable(Of Integer)
        Get
            Return _SecurityBookDebtId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Any id is accepted here despite the read-only flag; the attribute describes the
            ' column and is not enforced by this setter.
            _SecurityBookDebtId = value
        End Set
    End Property

    ''' <summary>
    ''' Not-null, but not flagged as a foreign key, so no referenced table is named for AccountId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AccountId = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to SQL datetime, so dates before 1753 cannot be stored and times are rounded to steps
    ''' of about three milliseconds.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="AsOnDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property AsOnDate() As System.Nullable(Of Date)
        Get
            Return _AsOnDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _AsOnDate = value
        End Set
    End Property

    ''' <summary>
    ''' A money column keeps four decimal places, so a Decimal such as 100.12345 would be kept as
    ''' 100.1235.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Debtor", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Debtor() As System.Nullable(Of Decimal)
        Get
            Return _Debtor
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Debtor = value
        End Set
    End Property

    ''' <summary>
    ''' Creditor has the same type, size and nullability as Debtor, so the metadata tells the two
    ''' apart only by name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Creditor", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Creditor() As System.Nullable(Of Decimal)
        Get
            Return _Creditor
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Creditor = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable varchar of size 200; longer text is not trimmed or refused here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy, like the other audit columns, allows null and is not foreign-keyed to any table
    ''' in this metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' No setter in this class updates LastModifiedOn when another property changes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _LastModifiedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Value is a third nullable money amount, independent of Debtor and Creditor.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Value() As System.Nullable(Of Decimal)
        Get
            Return _Value
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Inside this setter value is the setter's parameter, so the field has to be reached
            ' through _Value.
            _Value = value
        End Set
    End Property

    ''' <summary>
    ''' Remarks is separate from Description but has the same 200-size varchar mapping.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

End Class
End Namespace
