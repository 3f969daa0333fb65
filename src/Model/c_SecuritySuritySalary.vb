' Holds one record of an account number, employer text, three money amounts, audit user and time
' stamps and remarks, derived from AdEntity. Each value lives in a private backing field behind an
' Overridable property whose getter and setter only read and write that field. No value is
' validated, converted or computed along the way. Each property carries an AdDbColumnInfoAttribute
' giving its column name, database type, size, precision and flags such as key and nullability;
' the code here only declares that metadata and never reads it. An instance is filled either
' through the setters after the parameterless constructor or all at once through the
' eleven-argument constructor.
Imports Pelravia.Bank.Model
Imports bd = Pelravia.Bank.Model.Common.DateOperation
Imports Pelravia.Bank.Model.Utility

Namespace Model
''' <summary>
''' Every numeric and date field uses a Nullable type, so Nothing stands for an unset or NULL value;
''' callers must check HasValue before reading Value, which throws InvalidOperationException when
''' the field is empty.
''' </summary>
Public Class c_SecuritySuritySalary
    Inherits AdEntity
    ''' <summary>
    ''' The attribute flags this column as identity, auto-increment, primary key and read-only with
    ''' AllowDbNull False, yet the Nullable type still lets a fresh instance hold Nothing here, and
    ''' the setter accepts any value.
    ''' </summary>
    Private _SecuritySuritySalaryId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="SecuritySuritySalaryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property SecuritySuritySalaryId() As System.Nullable(Of Int32)
        Get
            Return _SecuritySuritySalaryId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _SecuritySuritySalaryId = value
        End Set
    End Property
    ''' <summary>
    ''' Metadata sets AllowDbNull False with IsForeignKey False and no FkTableName, so the attribute
    ''' records no link to another table; this class does not reject Nothing here either.
    ''' </summary>
    Private _AccountId As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AccountId() As System.Nullable(Of Int32)
        Get
            Return _AccountId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _AccountId = value
        End Set
    End Property
    ''' <summary>
    ''' ColumnSize 200 is metadata only: the setter does no length check, so a 250-character value
    ''' is kept whole in the object.
    ''' </summary>
    Private _Employeer As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Employeer", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Employeer() As String
        Get
            Return _Employeer
        End Get
        Set(ByVal value As String)
            _Employeer = value
        End Set
    End Property
    ''' <summary>
    ''' TotalEmolument, Deduction and TakeHomeSalary are stored independently: with 5000, 1200 and
    ''' 3700 set, the object keeps all three as given, and nothing recomputes or compares them.
    ''' </summary>
    Private _TotalEmolument As System.Nullable(Of Decimal)
    ''' <summary>
    ''' A .NET Decimal can hold values beyond the range of SqlMoney, the provider type named here;
    ''' this property does not limit the range.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TotalEmolument", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property TotalEmolument() As System.Nullable(Of Decimal)
        Get
            Return _TotalEmolument
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _TotalEmolument = value
        End Set
    End Property
    ''' <summary>
    ''' Setting Deduction later leaves TakeHomeSalary unchanged, since no setter touches any field
    ''' but its own.
    ''' </summary>
    Private _Deduction As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="Deduction", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Deduction() As System.Nullable(Of Decimal)
        Get
            Return _Deduction
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _Deduction = value
        End Set
    End Property
    ''' <summary>
    ''' Changing TotalEmolument or Deduction later never updates this value; callers that need the
    ''' three amounts to agree must set them together.
    ''' </summary>
    Private _TakeHomeSalary As System.Nullable(Of Decimal)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:=Nothing, ColumnName:="TakeHomeSalary", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property TakeHomeSalary() As System.Nullable(Of Decimal)
        Get
            Return _TakeHomeSalary
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _TakeHomeSalary = value
        End Set
    End Property
    ''' <summary>
    ''' The audit user and time fields are not filled by this class; a new instance returns Nothing
    ''' for them until a caller or the constructor supplies values.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing, rather than DateTime.MinValue, marks an unset time here; MinValue lies below the
    ''' lower bound of SqlDateTime, the provider type named in the attribute.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of System.DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are independent of the created pair; setting them does not
    ''' check that the modification time follows CreatedOn.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Int32)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedOn As System.Nullable(Of System.DateTime)
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Same 200-character metadata as Employeer, with no truncation by the setter.
    ''' </summary>
    Private _Remarks As String
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field Nothing, so for example TotalEmolument.Value throws until the setter or
    ''' another caller assigns it.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Parameters follow the property order, and several neighbours share a type, so swapping
    ''' deduction and takehomesalary, or createdby and lastmodifiedby, still compiles and silently
    ''' stores the values in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal securitysuritysalaryid As System.Nullable(Of Int32), ByVal accountid As System.Nullable(Of Int32), ByVal employeer As String, ByVal totalemolument As System.Nullable(Of Decimal), ByVal deduction As System.Nullable(Of Decimal), ByVal takehomesalary As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime), ByVal remarks As String)
        ' Writes the backing fields directly instead of going through the Overridable setters, so
        ' a derived class that overrides a setter does not see these initial values pass through
        ' its override.
        _SecuritySuritySalaryId = securitysuritysalaryid
        _AccountId = accountid
        _Employeer = employeer
        _TotalEmolument = totalemolument
        _Deduction = deduction
        _TakeHomeSalary = takehomesalary
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        ' The key is taken exactly as given, including Nothing, and no field is checked against
        ' the attribute flags.
        _Remarks = remarks
    End Sub
End Class
End Namespace
