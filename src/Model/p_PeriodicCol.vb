' Holds the values of one p_PeriodicCol row as a plain data object: nine private fields, each read
' and written through an Overridable property whose getter and setter pass the value straight
' through with no checks. Each property carries an AdDbColumnInfo attribute with its column name,
' database type, size, nullability and key flags, so the column description travels with the
' property. An instance can be built empty and filled property by property, or filled in one step
' by the nine-argument constructor; no order of calls is required. This import is needed because
' the attributes name SqlInt32, SqlString and SqlDateTime as provider-specific types.
Imports System.Data.SqlTypes


Namespace Model




''' <summary>
''' A class which represents the p_PeriodicCol table in the database.
''' </summary>
Public Class p_PeriodicCol

#Region "Member Variables"


    ''' <summary>
    ''' Nullable so the object can hold Nothing here even though the column's attribute says
    ''' AllowDbNull False.
    ''' </summary>
    Private _PeriodicColId As Nullable(Of Integer)
    Private _Code As String
    Private _Name As String
    Private _PeriodicType As String
    ''' <summary>
    ''' Nullable(Of Integer) while the SeqNo column is marked not-null, so an unset object holds
    ''' Nothing where the column needs a number.
    ''' </summary>
    Private _SeqNo As Nullable(Of Integer)
    ''' <summary>
    ''' Together with the three fields below, these audit values are only stored; nothing in this
    ''' class fills them in when the object is created or changed.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)


#End Region


#Region "Constructors"


    ''' <summary>
    ''' Leaves every field at Nothing, so every string is Nothing and every Nullable has HasValue
    ''' False until a property or the other constructor sets it.
    ''' </summary>
    Public Sub New()
    End Sub 'New


    ''' <summary>
    ''' Arguments follow the property order and each is copied into its field unchanged. For
    ''' example, New(Nothing, "A1", "Monthly", "M", 1, Nothing, Nothing, Nothing, Nothing) leaves
    ''' the id and all four audit fields empty. No argument is validated, so Name or PeriodicType
    ''' can be Nothing despite their not-null columns.
    ''' </summary>
    Public Sub New(Byval periodiccolid As Nullable(Of Integer), Byval code As String, Byval name As String, Byval periodictype As String, Byval seqno As Nullable(Of Integer), Byval createdby As Nullable(Of Integer), Byval createdon As Nullable(Of DateTime), Byval lastmodifiedby As Nullable(Of Integer), Byval lastmodifiedon As Nullable(Of DateTime))
         _PeriodicColId = periodiccolid
         _Code = code
         _Name = name
         _PeriodicType = periodictype
         _SeqNo = seqno
         _CreatedBy = createdby
         _CreatedOn = createdon
         _LastModifiedBy = lastmodifiedby
         _LastModifiedOn = lastmodifiedon

    End Sub 'New


#End Region


#Region "Public Properties"

    ''' <summary>
    ''' Marks the key column as identity, auto-increment, primary key, read-only and not nullable.
    ''' The setter still accepts any value, Nothing included, because the read-only flag is only
    ''' metadata on the attribute.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PeriodicColId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property PeriodicColId As Nullable(Of Integer)
        Get
            Return _PeriodicColId
        End Get
        Set (Byval value As Nullable(Of Integer))
            _PeriodicColId = value
        End Set
    End Property
    ''' <summary>
    ''' Code is the only string column here marked AllowDbNull True; ColumnSize 50 describes the
    ''' varchar width, but the setter keeps longer strings as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
    Public Overridable Property Code As String
        Get
            Return _Code
        End Get
        Set (Byval value As String)
            _Code = value
        End Set
    End Property
    ''' <summary>
    ''' Name is not nullable in its column description, yet the setter stores Nothing or an empty
    ''' string without complaint.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
    Public Overridable Property Name As String
        Get
            Return _Name
        End Get
        Set (Byval value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' ColumnSize 2 limits the varchar column to two characters. The setter neither trims nor
    ''' checks length, so a three-character value such as "ABC" stays whole in the object.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PeriodicType", ColumnOrdinal:=0, ColumnSize:=2, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
    Public Overridable Property PeriodicType As String
        Get
            Return _PeriodicType
        End Get
        Set (Byval value As String)
            _PeriodicType = value
        End Set
    End Property
    ''' <summary>
    ''' SeqNo is the only integer column besides the key that the attribute marks not nullable.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property SeqNo As Nullable(Of Integer)
        Get
            Return _SeqNo
        End Get
        Set (Byval value As Nullable(Of Integer))
            _SeqNo = value
        End Set
    End Property
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set (Byval value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Precision 23 and scale 3 match SQL Server's datetime type. SqlDateTime covers only years
    ''' 1753 through 9999, while a .NET DateTime stored here can hold an earlier date such as
    ''' DateTime.MinValue.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set (Byval value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Like CreatedBy, this audit column allows database nulls, which fits the Nullable(Of Integer)
    ''' property type.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set (Byval value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Has the same datetime description and range as CreatedOn; the setter stores whatever value
    ''' it is given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set (Byval value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class 'End of Class

End Namespace
