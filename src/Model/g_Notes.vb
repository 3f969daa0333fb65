' Holds one row of a notes table as a plain entity: seven private fields, each exposed through an
' Overridable property whose AdDbColumnInfo attribute records the matching column's name, database
' type, size, nullability and key flags. An instance is filled either by the parameterless
' constructor followed by property setters, or all at once through the seven-argument constructor.
' Neither path checks or converts anything, so whatever is passed in, including Nothing, is stored
' and returned unchanged.
Imports Pelravia.Dac.Essentials

Namespace Model
Public Class g_Notes

	Inherits AdEntity

	''' <summary>
	''' Nullable so an instance can exist with no identifier yet; the metadata on NotesId marks the
	''' column as identity and read-only.
	''' </summary>
	Private _NotesId As Nullable(Of Integer)
	''' <summary>
	''' Unlike the other fields this is a reference type rather than a Nullable, so Nothing stands
	''' for an absent value.
	''' </summary>
	Private _Notes As String
	Private _CreatedBy As Nullable(Of Integer)
	''' <summary>
	''' CreatedOn and LastModifiedOn are Nullable(Of DateTime), so an unset time stays distinct from
	''' DateTime.MinValue.
	''' </summary>
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)
	Private _ParentNotesId As Nullable(Of Integer)

    ''' <summary>
    ''' Leaves every field at its default: Nothing for Notes, and no value for each Nullable field,
    ''' so HasValue is False until a setter runs.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments come in the same order as the fields are declared and are copied one-to-one;
    ''' passing Nothing for any of them leaves that property without a value.
    ''' </summary>
    Public Sub New(ByVal notesid As Nullable(Of Integer), ByVal notes As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal parentnotesid As Nullable(Of Integer))
        _NotesId = notesid
        Me._Notes = notes
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        Me._ParentNotesId = parentnotesid
    End Sub

    ''' <summary>
    ''' The metadata marks NotesId as primary key, identity and auto-increment with IsReadOnly True,
    ''' and also names NotesId in g_Notes itself as its foreign key; the setter below still accepts
    ''' any value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NotesId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=True, FkColumnName:="NotesId", FkTableName:="g_Notes", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NotesId() As Nullable(Of Integer)
        Get
            Return _NotesId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _NotesId = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as a varchar column of size 100 with AllowDbNull False; the property neither trims
    ''' nor checks length, so the text is kept exactly as assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Notes", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal Value As String)
            _Notes = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy carry the same int metadata, both allowing database nulls,
    ''' which the Nullable(Of Integer) type mirrors.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Both datetime columns are described with precision 23, scale 3 and SqlDateTime as the
    ''' provider type; DataType here is Date, the Visual Basic alias for DateTime.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Same datetime metadata as CreatedOn; nothing in this class updates it when other properties
    ''' change, so callers set it themselves.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable int column whose metadata has IsForeignKey False and no FkTableName, so no
    ''' referenced table is recorded for it; an absent value stays as no value rather than zero.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ParentNotesId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property ParentNotesId() As Nullable(Of Integer)
        Get
            Return _ParentNotesId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _ParentNotesId = Value
        End Set
    End Property


End Class
End Namespace
