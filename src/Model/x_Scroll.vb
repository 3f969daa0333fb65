' Holds one row of the x_Scroll table as an in-memory object derived from AdEntity. It has twelve
' nullable backing fields, each exposed by an Overridable property. Each property carries an
' AdDbColumnInfoAttribute recording the matching column's name, database type, byte size,
' nullability and key flags. The properties only store and return their field, and nothing in this
' class reads the attributes, converts values or touches a database. Instances are built either
' empty, through the parameterless constructor, or complete, through the twelve-argument
' constructor, which writes the fields directly.
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient


Namespace Model
''' <summary>
''' Each instance stands for one row. Every field starts as Nothing until a constructor argument or
''' a property setter supplies a value, so HasValue tells whether a column has been filled in.
''' </summary>
Public Class x_Scroll
    Inherits AdEntity
    #Region "Constructors "
    ''' <summary>
    ''' Leaves all twelve fields as Nothing, including ScrollId, ScrollNumber, ScrollDate and
    ''' Source, whose attributes set AllowDbNull False. A caller using this constructor must assign
    ''' those itself if the row is to meet its column rules.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are positional, and nine of them share the type Nullable(Of Integer), so swapping,
    ''' for example, passedby1 and passedby2 still compiles and silently stores each value under the
    ''' other column. Example: New(Nothing, 7, Date.Today, 2, Nothing, ...) gives ScrollId.HasValue
    ''' = False, ScrollNumber = 7 and Source = 2.
    ''' </summary>
    Public Sub New(ByVal scrollid As Nullable(Of Integer), ByVal scrollnumber As Nullable(Of Integer), ByVal scrolldate As Nullable(Of Date), ByVal source As Nullable(Of Integer), ByVal enteredby As Nullable(Of Integer), ByVal passedby1 As Nullable(Of Integer), ByVal passedby2 As Nullable(Of Integer), ByVal passedby3 As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
        ' Assignments go to the backing fields, not through the properties, so a subclass that
        ' overrides a setter does not see values passed to this constructor.
        _ScrollId = scrollid
        _ScrollNumber = scrollnumber
        _ScrollDate = scrolldate
        _Source = source
        _EnteredBy = enteredby
        ' The three PassedBy slots are independent. Nothing requires them to be filled in order,
        ' so PassedBy2 may hold a value while PassedBy1 stays Nothing.
        _PassedBy1 = passedby1
        _PassedBy2 = passedby2
        _PassedBy3 = passedby3
        ' The audit values are stored exactly as passed; nothing here stamps the current time or
        ' user into CreatedOn or LastModifiedOn.
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
    #End Region

    #Region "Properties "
    Dim _ScrollId As Nullable(Of Integer)
    ''' <summary>
    ''' ScrollId is the only column flagged as identity, auto-increment, primary key and read-only,
    ''' and it disallows nulls. It is also flagged as a foreign key naming its own table and column.
    ''' ColumnOrdinal is 0 here and on every other column of this class, so this attribute cannot
    ''' give the column order.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "ScrollId", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := True, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := True, FkColumnName := "ScrollId", FkTableName := "x_Scroll", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property ScrollId() As Nullable(Of Integer)
        Get
            Return _ScrollId
        End Get
        Set(ByVal value As Nullable(Of Integer))

            ' The setter accepts any value, Nothing included; IsReadOnly in the attribute is only
            ' metadata and does not stop assignment in this class.
            _ScrollId = value
        End Set
    End Property


    Dim _ScrollNumber As Nullable(Of Integer)
    ''' <summary>
    ''' ScrollNumber is flagged neither unique nor key, so as far as this metadata goes, two rows
    ''' may share a number. It is required, yet the property type still admits Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "ScrollNumber", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property ScrollNumber() As Nullable(Of Integer)
        Get
            Return _ScrollNumber
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _ScrollNumber = value
        End Set
    End Property


    Dim _ScrollDate As Nullable(Of Date)
    ''' <summary>
    ''' ScrollDate maps to an 8-byte datetime column and disallows nulls. The Date value is kept
    ''' exactly as set, time of day included, with no rounding here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "ScrollDate", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property ScrollDate() As Nullable(Of Date)
        Get
            Return _ScrollDate
        End Get
        Set(ByVal value As Nullable(Of Date))

            _ScrollDate = value
        End Set
    End Property


    Dim _Source As Nullable(Of Integer)
    ''' <summary>
    ''' Source is the last of the four columns that disallow nulls. It is flagged as a plain int,
    ''' with no foreign-key table or column named.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "Source", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property Source() As Nullable(Of Integer)
        Get
            Return _Source
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _Source = value
        End Set
    End Property


    Dim _EnteredBy As Nullable(Of Integer)
    ''' <summary>
    ''' EnteredBy is the first column with AllowDbNull True; every column from here to the end of
    ''' the class allows nulls.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "EnteredBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property EnteredBy() As Nullable(Of Integer)
        Get
            Return _EnteredBy
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _EnteredBy = value
        End Set
    End Property


    Dim _PassedBy1 As Nullable(Of Integer)
    ''' <summary>
    ''' The three PassedBy columns carry identical metadata apart from their names, so a change to
    ''' one attribute is usually wanted on all three.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "PassedBy1", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property PassedBy1() As Nullable(Of Integer)
        Get
            Return _PassedBy1
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _PassedBy1 = value
        End Set
    End Property


    Dim _PassedBy2 As Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "PassedBy2", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property PassedBy2() As Nullable(Of Integer)
        Get
            Return _PassedBy2
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _PassedBy2 = value
        End Set
    End Property


    Dim _PassedBy3 As Nullable(Of Integer)
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "PassedBy3", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property PassedBy3() As Nullable(Of Integer)
        Get
            ' The getter returns the stored value unchanged, so Nothing comes back when the column
            ' was never set or was loaded as empty.
            Return _PassedBy3
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _PassedBy3 = value
        End Set
    End Property


    Dim _CreatedBy As Nullable(Of Integer)
    ''' <summary>
    ''' CreatedBy is an ordinary optional int, with no key or foreign-key flag linking it to any
    ''' other table.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _CreatedBy = value
        End Set
    End Property


    Dim _CreatedOn As Nullable(Of Date)
    ''' <summary>
    ''' CreatedOn has HasDefaultValue False and DefaultValue Nothing, so this metadata supplies no
    ''' creation time of its own.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))

            _CreatedOn = value
        End Set
    End Property


    Dim _LastModifiedBy As Nullable(Of Integer)
    ''' <summary>
    ''' LastModifiedBy pairs with LastModifiedOn, but the two are stored separately and nothing
    ''' keeps them in step.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy", ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(Integer), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), CoreDbType := "int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))

            _LastModifiedBy = value
        End Set
    End Property


    Dim _LastModifiedOn As Nullable(Of Date)
    ''' <summary>
    ''' LastModifiedOn uses the same datetime metadata as ScrollDate and CreatedOn, except that it
    ''' allows nulls.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn", ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType := "datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))

            ' No setter in this class touches another field, so changing any property leaves
            ' LastModifiedBy and LastModifiedOn as they were.
            _LastModifiedOn = value
        End Set
    End Property

    #End Region

End Class
End Namespace
