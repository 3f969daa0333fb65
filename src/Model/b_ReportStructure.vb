' Holds one row of a report-structure table as a plain object: each column value sits in a private
' Nullable or String field behind an Overridable property. The AdDbColumnInfo attribute on each
' property records that column's name, database type, size, nullability and key flags for the
' imported framework to read. Nothing in the class validates or converts values; setters store
' exactly what they receive. Objects are built either empty, through the parameterless constructor
' and then set property by property, or in one call through the full constructor, which writes the
' fields directly.
Imports Pelravia.Framework

Namespace Model
    Public Class b_ReportStructure
#Region " Automatically Implemented Properties"
        ''' <summary>
        ''' Nothing means no identifier has been assigned yet, which is the state of a newly built
        ''' object.
        ''' </summary>
        Private _ReportStructureId As Nullable(Of Integer)

        ''' <summary>
        ''' The attribute flags this column as primary key, identity, auto-increment and read-only,
        ''' yet the setter below still accepts any value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReportStructureId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ReportStructureId() As Nullable(Of Integer)
            Get
                Return _ReportStructureId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ReportStructureId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable so the object can exist before the report it belongs to is known.
        ''' </summary>
        Private _ReportId As Nullable(Of Integer)

        ''' <summary>
        ''' The attribute declares a foreign key to the ReportId column of b_ReportName; the
        ''' property itself does not check that such a report exists.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ReportId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ReportId", FkTableName:="b_ReportName", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ReportId() As Nullable(Of Integer)
            Get
                Return _ReportId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ReportId = value
            End Set
        End Property

        ''' <summary>
        ''' The field type allows Nothing even though the attribute declares the column non-null, so
        ''' code writing this row must supply a value first.
        ''' </summary>
        Private _ParentNum As Nullable(Of Integer)

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ParentNum", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ParentNum() As Nullable(Of Integer)
            Get
                Return _ParentNum
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ParentNum = value
            End Set
        End Property

        ''' <summary>
        ''' A plain String field, so Nothing and an empty string stay distinct values on the object.
        ''' </summary>
        Private _GroupTitle As String

        ''' <summary>
        ''' The attribute gives a varchar size of 200; the setter neither trims nor checks length,
        ''' so a 250-character title is held unchanged here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="GroupTitle", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property GroupTitle() As String
            Get
                Return _GroupTitle
            End Get
            Set(ByVal value As String)
                _GroupTitle = value
            End Set
        End Property

        ''' <summary>
        ''' Three states: True, False, or Nothing when the flag was never set.
        ''' </summary>
        Private _GroupTotal As Nullable(Of Boolean)

        ''' <summary>
        ''' Maps to a bit column, so only True or False can be stored in the database itself.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="GroupTotal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property GroupTotal() As Nullable(Of Boolean)
            Get
                Return _GroupTotal
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _GroupTotal = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no upper-casing or padding is applied.
        ''' </summary>
        Private _GL As String

        ''' <summary>
        ''' The attribute declares a char column of size 1, but the setter accepts strings of any
        ''' length, for example "AB", without complaint.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="GL", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property GL() As String
            Get
                Return _GL
            End Get
            Set(ByVal value As String)
                _GL = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable so an unordered entry can be told apart from one explicitly given order 0.
        ''' </summary>
        Private _PrintOrder As Nullable(Of Integer)

        ''' <summary>
        ''' An int column; the class itself imposes no range or uniqueness on the order value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="PrintOrder", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PrintOrder() As Nullable(Of Integer)
            Get
                Return _PrintOrder
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _PrintOrder = value
            End Set
        End Property

        ''' <summary>
        ''' The audit fields below are the only ones the attributes mark as AllowDbNull True, so
        ''' Nothing is a legitimate stored value for them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a full date and time value, not only the date part.
        ''' </summary>
        Private _CreatedOn As Nullable(Of Date)

        ''' <summary>
        ''' Precision 23 and scale 3 in the attribute describe a datetime column carrying
        ''' milliseconds.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Same shape as CreatedBy: a nullable integer with no link declared to any other table.
        ''' </summary>
        Private _LastModifiedBy As Nullable(Of Integer)

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Like CreatedOn, nothing in this class fills it automatically; callers set it themselves.
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of Date)

        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Leaves every field at Nothing, so all Nullable properties report HasValue False until
        ''' assigned.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Parameters follow the property order, from ReportStructureId to LastModifiedOn, so
        ''' callers passing positional arguments must keep that order.
        ''' </summary>
        Public Sub New(ByVal reportstructureid As Nullable(Of Integer), ByVal reportid As Nullable(Of Integer), ByVal parentnum As Nullable(Of Integer), _
         ByVal grouptitle As String, ByVal grouptotal As Nullable(Of Boolean), ByVal gl As String, _
         ByVal printorder As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), _
         ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            ' VB names are case-insensitive, so each parameter hides the property of the same
            ' name; the code writes the Me._ backing fields to avoid that clash.
            Me._ReportStructureId = reportstructureid
            ' Writing fields directly means any override of an Overridable setter in a subclass
            ' does not run during construction.
            Me._ReportId = reportid
            Me._ParentNum = parentnum
            ' The title is copied without a length check, just as the property setter does.
            Me._GroupTitle = grouptitle
            Me._GroupTotal = grouptotal
            Me._GL = gl
            Me._PrintOrder = printorder
            ' Audit values are accepted from the caller like every other field; the constructor
            ' supplies no current user or time.
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            ' No value is derived or defaulted here, so passing Nothing leaves that property empty
            ' exactly as after the parameterless constructor.
            Me._LastModifiedOn = lastmodifiedon
        End Sub
    End Class
End Namespace
