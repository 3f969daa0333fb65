' Holds one record as a plain object: an integer key, a reference to a state row, a name, remarks,
' and four audit values for who created and last changed it and when. Each value lives in a
' private nullable field behind an Overridable property whose getter and setter pass it through
' unchanged, with no validation or change tracking. Every property carries an AdDbColumnInfo
' attribute giving the column name, database type, size, nullability and key flags, so the column
' details live in metadata rather than in the .NET property types. An instance is filled either
' all at once through the eight-argument constructor or empty through the parameterless one and
' then property by property. Option Strict Off permits implicit narrowing conversions and late
' binding in this file.
Option Strict Off

Namespace Model
    Public Class g_LGA
        ''' <summary>
        ''' Leaves every field Nothing, including LGAId, StateId and LGAName, whose metadata says
        ''' AllowDbNull:=False; those three stay Nothing until assigned.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments map one to one onto the fields in declaration order, and Nothing for any
        ''' argument is stored as is.
        ''' </summary>
        Public Sub New(ByVal lgaid As Integer?, ByVal stateid As Integer?, ByVal lganame As String, ByVal remarks As String, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
            ' The constructor writes the backing fields rather than the properties, so a derived
            ' class that overrides a setter does not see these initial values pass through it.
            _LGAId = lgaid
            _StateId = stateid
            _LGAName = lganame
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        Private _LGAId As Integer?
        ''' <summary>
        ''' The primary-key, identity and read-only flags are metadata only: the setter below still
        ''' stores whatever value it is given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LGAId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LGAId() As Integer?
            Get
                Return _LGAId
            End Get
            Set(ByVal value As Integer?)
                _LGAId = value
            End Set
        End Property

        Private _StateId As Integer?
        ''' <summary>
        ''' IsForeignKey with FkTableName g_State and FkColumnName StateId ties this value to the
        ''' StateId column of g_State; nothing in this class checks that such a row exists.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="StateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="StateId", FkTableName:="g_State", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property StateId() As Integer?
            Get
                Return _StateId
            End Get
            Set(ByVal value As Integer?)
                _StateId = value
            End Set
        End Property

        Private _LGAName As String
        ''' <summary>
        ''' ColumnSize:=100 for this varchar column is recorded only; the setter keeps strings of
        ''' any length, and Nothing, without checks.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="LGAName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property LGAName() As String
            Get
                Return _LGAName
            End Get
            Set(ByVal value As String)
                _LGAName = value
            End Set
        End Property

        Private _Remarks As String
        ''' <summary>
        ''' Of the two string columns, this is the one whose metadata allows null, and its recorded
        ''' size is 50.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' The four audit values (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) all allow
        ''' null in metadata, and this class never fills them in itself; whatever the caller assigns
        ''' is kept.
        ''' </summary>
        Private _CreatedBy As Integer?
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Integer?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As Date?
        ''' <summary>
        ''' The column is described as DbType.DateTime with provider type SqlDateTime, while the
        ''' property holds a .NET Date?; no rounding or range check happens here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Date?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Date?)
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As Integer?
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Integer?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As Date?
        ''' <summary>
        ''' No other setter in the class touches this field, so changing another property leaves
        ''' LastModifiedOn and LastModifiedBy as they were until they are assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Date?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Date?)
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
