' Holds the column values of one mapping row that ties a report, a report structure and an
' AcHeadCode to a Total, plus four audit fields. Values go in through the nine-argument
' constructor, or through the empty constructor followed by property setters. They come out
' through the getters. No member reads or changes another member's field, so the order of calls
' does not matter. Each property carries an AdDbColumnInfo attribute describing its column's name,
' type, size, nullability and key flags; code can see these only by reading them through
' reflection.
Imports System.Data.SqlClient



Namespace Model
''' <summary>
''' Instances are mutable and keep no rule linking one field to another, so any mix of set and unset
''' values can exist at once.
''' </summary>
Public Class b_ReportAcHeadMap

#Region "Constructors"

    ''' <summary>
    ''' Leaves all nine fields at Nothing, so a caller that fills the object through setters sees
    ''' Nothing for every property it skipped, including the key and the columns marked
    ''' non-nullable.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies each argument into its backing field without checks. Five parameters share the type
    ''' Nullable(Of Int32), so swapping, for example, reportsructureid and reportid still compiles
    ''' but stores each id in the other's field.
    ''' </summary>
    Public Sub New(ByVal reportacheadmapid As Nullable(Of Int32), ByVal reportsructureid As Nullable(Of Int32), ByVal reportid As Nullable(Of Int32), ByVal acheadcode As String, ByVal total As Nullable(Of Decimal), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))

        _ReportAcHeadMapId = reportacheadmapid
        _ReportSructureId = reportsructureid
        _ReportId = reportid
        _AcHeadCode = acheadcode
        _Total = total
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region "Private Data Members"

    ''' <summary>
    ''' For the Nullable fields, Nothing means HasValue is False rather than zero, so a getter on an
    ''' unset field returns an empty Nullable and never 0.
    ''' </summary>
    Private _ReportAcHeadMapId As Nullable(Of Int32) = Nothing
    Private _ReportSructureId As Nullable(Of Int32) = Nothing
    Private _ReportId As Nullable(Of Int32) = Nothing
    ''' <summary>
    ''' Starts as Nothing, not an empty string, so callers must check for Nothing before using
    ''' string members on AcHeadCode.
    ''' </summary>
    Private _AcHeadCode As String = Nothing
    Private _Total As Nullable(Of Decimal) = Nothing
    Private _CreatedBy As Nullable(Of Int32) = Nothing
    Private _CreatedOn As Nullable(Of DateTime) = Nothing
    Private _LastModifiedBy As Nullable(Of Int32) = Nothing
    Private _LastModifiedOn As Nullable(Of DateTime) = Nothing

#End Region

#Region "Properties"


    ''' <summary>
    ''' The attribute marks this column as the identity, auto-increment primary key with
    ''' IsReadOnly:=True, yet the setter below assigns any value, including Nothing; nothing in this
    ''' class enforces those flags.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="ReportAcHeadMapId", DataType:=GetType(Int32), DbType:=System.Data.DbType.Int32, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=True, IsIdentity:=True, AllowDbNull:=False, IsKey:=False, IsPrimaryKey:=True, IsReadOnly:=True, IsUnique:=False, NumericScale:=255, NumericPrecision:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="int")>
    Public Overridable Property ReportAcHeadMapId() As Nullable(Of Int32)
        Get


            Return _ReportAcHeadMapId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _ReportAcHeadMapId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute says AllowDbNull:=False, but the property type is Nullable, so an instance can
    ''' still hold Nothing here and no code in this class rejects it.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="ReportSructureId", DataType:=GetType(Int32), DbType:=System.Data.DbType.Int32, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="int")>
    Public Overridable Property ReportSructureId() As Nullable(Of Int32)
        Get


            Return _ReportSructureId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _ReportSructureId = value
        End Set
    End Property


    ''' <summary>
    ''' This is the only property whose attribute sets IsForeignKey:=True, pointing at the ReportId
    ''' column of b_ReportName. The setter does not check that such a row exists.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="ReportId", DataType:=GetType(Int32), DbType:=System.Data.DbType.Int32, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:="ReportId", FkTableName:="b_ReportName", IsForeignKey:=True, CoreDbType:="int")>
    Public Overridable Property ReportId() As Nullable(Of Int32)
        Get


            Return _ReportId

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _ReportId = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute describes a char column of size 4. The setter neither pads nor trims, so a
    ''' string of any length, or Nothing, is stored exactly as given.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="AcHeadCode", DataType:=GetType(String), DbType:=System.Data.DbType.String, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="char")>
    Public Overridable Property AcHeadCode() As String
        Get


            Return _AcHeadCode

        End Get
        Set(ByVal value As String)

            _AcHeadCode = value
        End Set
    End Property


    ''' <summary>
    ''' The attribute describes a money column with SqlMoney as the provider type. The property
    ''' keeps full Decimal precision and does no rounding to the column's scale.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="Total", DataType:=GetType(Decimal), DbType:=System.Data.DbType.Decimal, ColumnOrdinal:=0, ColumnSize:=8, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=19, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="money")>
    Public Overridable Property Total() As Nullable(Of Decimal)
        Get


            Return _Total

        End Get
        Set(ByVal value As Nullable(Of Decimal))

            _Total = value
        End Set
    End Property


    ''' <summary>
    ''' CreatedBy and the three audit properties after it are the only ones whose attribute sets
    ''' AllowDbNull:=True. This class never fills any of them itself.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="CreatedBy", DataType:=GetType(Int32), DbType:=System.Data.DbType.Int32, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=True, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get


            Return _CreatedBy

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _CreatedBy = value
        End Set
    End Property


    ''' <summary>
    ''' The value is stored as given, with no conversion of time zone or rounding to the precision
    ''' of a datetime column.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="CreatedOn", DataType:=GetType(DateTime), DbType:=System.Data.DbType.DateTime, ColumnOrdinal:=0, ColumnSize:=8, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=True, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=3, NumericPrecision:=23, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get


            Return _CreatedOn

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _CreatedOn = value
        End Set
    End Property


    ''' <summary>
    ''' It is not tied to CreatedBy in any way, so a row can carry a modifier without a creator, or
    ''' the reverse.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LastModifiedBy", DataType:=GetType(Int32), DbType:=System.Data.DbType.Int32, ColumnOrdinal:=0, ColumnSize:=4, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=True, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=255, NumericPrecision:=10, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get


            Return _LastModifiedBy

        End Get
        Set(ByVal value As Nullable(Of Int32))

            _LastModifiedBy = value
        End Set
    End Property


    ''' <summary>
    ''' Setting this does not change LastModifiedBy or CreatedOn; keeping the audit fields
    ''' consistent with each other is left to whoever sets them.
    ''' </summary>
    <AdDbColumnInfo(ColumnDescription:="", ColumnName:="LastModifiedOn", DataType:=GetType(DateTime), DbType:=System.Data.DbType.DateTime, ColumnOrdinal:=0, ColumnSize:=8, IsAutoIncrement:=False, IsIdentity:=False, AllowDbNull:=True, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, NumericScale:=3, NumericPrecision:=23, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get


            Return _LastModifiedOn

        End Get
        Set(ByVal value As Nullable(Of DateTime))

            _LastModifiedOn = value
        End Set
    End Property


#End Region

End Class
End Namespace
