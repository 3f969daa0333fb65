' Holds eight values describing one database row as a mutable object. Each property reads or
' writes its own private backing field and carries an AdDbColumnInfoAttribute that records the
' column name, DbType, SQL type, size, and key and null flags. Instances are either built complete
' through the eight-argument constructor or created empty and then filled through the setters. No
' property depends on another, so setters can be called in any order. Nothing is validated or
' converted on the way in or out, so the attribute metadata describes each column without limiting
' what the object holds.
Imports System
Imports AdDataAccessComponent

Namespace Model
    ''' <summary>
    ''' Every property is Overridable, so a derived class can replace any getter or setter. The
    ''' backing fields are private, so a subclass reaches stored values only through the base
    ''' properties.
    ''' </summary>
    Public Class b_TempletReportColumns

        ''' <summary>
        ''' Each field starts as Nothing, and the nullable types let an unset value be told apart
        ''' from 0 or a real date through HasValue.
        ''' </summary>
        Private _TempletColumnsId As Nullable(Of Int32)
        Private _TempletReportId As Nullable(Of Int32)
        Private _ColumnName As String
        Private _PrintOrder As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves all eight fields at Nothing, ColumnName included, so code reading a fresh
        ''' instance must handle Nothing on every property.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores each argument exactly as passed, with no null or range checks. Several parameters
        ''' share the Nullable(Of Int32) type, so swapping createdby and lastmodifiedby, for
        ''' example, still compiles and puts each value in the other's field.
        ''' </summary>
        Public Sub New( _
             ByVal templetcolumnsid As Nullable(Of Int32), _
             ByVal templetreportid As Nullable(Of Int32), _
             ByVal columnname As String, _
             ByVal printorder As Nullable(Of Int32), _
             ByVal createdby As Nullable(Of Int32), _
             ByVal createdon As Nullable(Of DateTime), _
             ByVal lastmodifiedby As Nullable(Of Int32), _
             ByVal lastmodifiedon As Nullable(Of DateTime) _
        )
            Me._TempletColumnsId = templetcolumnsid
            Me._TempletReportId = templetreportid
            Me._ColumnName = columnname
            Me._PrintOrder = printorder
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute flags this column as primary key, identity, auto-increment and read-only.
        ''' The property still has a public setter and accepts any value, Nothing included.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnName:="TempletColumnsId", IsForeignKey:=False, IsPrimaryKey:=True, AllowDbNull:=False, IsAutoIncrement:=True, IsIdentity:=True, IsKey:=False, IsReadOnly:=True, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, DataType:=GetType(Int32), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property TempletColumnsId() As Nullable(Of Int32)
            Get
                Return _TempletColumnsId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TempletColumnsId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a foreign key to TempletReportId in b_TempletReport with
        ''' AllowDbNull False. The property type still admits Nothing, and this class passes it
        ''' through unchecked.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnName:="TempletReportId", IsForeignKey:=True, IsPrimaryKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, DataType:=GetType(Int32), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:="b_TempletReport", FkColumnName:="TempletReportId")> _
        Public Overridable Property TempletReportId() As Nullable(Of Int32)
            Get
                Return _TempletReportId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TempletReportId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute gives a varchar of size 50 with nulls disallowed. The setter stores the
        ''' string unchanged, so a 60-character name or Nothing is kept as given without any error
        ''' raised here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnName:="ColumnName", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=False, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", ColumnOrdinal:=0, ColumnSize:=50, NumericPrecision:=255, NumericScale:=255, DataType:=GetType(String), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property ColumnName() As String
            Get
                Return _ColumnName
            End Get
            Set(ByVal value As String)
                _ColumnName = value
            End Set
        End Property

        ''' <summary>
        ''' PrintOrder allows nulls in its metadata. The class keeps no uniqueness or ordering
        ''' across instances, so two entries may both hold 3.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnName:="PrintOrder", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, DataType:=GetType(Int32), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property PrintOrder() As Nullable(Of Int32)
            Get
                Return _PrintOrder
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _PrintOrder = value
            End Set
        End Property

        ''' <summary>
        ''' ColumnOrdinal is 0 on every attribute in this class, so that value does not tell the
        ''' columns apart by position.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnName:="CreatedBy", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, DataType:=GetType(Int32), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The DateTime values keep whatever Kind and precision the caller sets, with no rounding
        ''' to the declared datetime scale in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnName:="CreatedOn", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, DataType:=GetType(System.DateTime), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnName:="LastModifiedBy", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnOrdinal:=0, ColumnSize:=4, NumericPrecision:=10, NumericScale:=255, DataType:=GetType(Int32), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnName:="LastModifiedOn", IsForeignKey:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsAutoIncrement:=False, IsIdentity:=False, IsKey:=False, IsReadOnly:=False, IsUnique:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnOrdinal:=0, ColumnSize:=8, NumericPrecision:=23, NumericScale:=3, DataType:=GetType(System.DateTime), DataTypeName:=Nothing, ColumnDescription:="", DefaultValue:=Nothing, HasDefaultValue:=False, FkTableName:=Nothing, FkColumnName:=Nothing)> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                ' Nullable(Of DateTime) is a value type, so the caller receives a copy, and
                ' changing that copy does not alter this object.
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class

End Namespace
