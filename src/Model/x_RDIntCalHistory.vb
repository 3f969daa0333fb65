' Holds one row's values as nine nullable fields. Each field is exposed through an Overridable
' property whose AdDbColumnInfoAttribute records the matching database column: its name, DbType,
' size, nullability, identity and key flags, and any foreign key. The attributes are metadata
' only, and nothing in this class reads them. An instance is filled either by the parameterless
' constructor followed by property sets, or by the nine-argument constructor in one step. No
' getter or setter checks or converts a value, so the column rules stated in the attributes are
' not enforced here.
Imports Pelravia.Bank.Model

Namespace Model
    ''' <summary>
    ''' The x_RDIntCalHistory object.
    ''' </summary>
    Public Class x_RDIntCalHistory
        ''' <summary>
        ''' These are the backing fields, one per column. Each starts as Nothing, so an unassigned
        ''' value stays distinct from zero, False or any date until it is set.
        ''' </summary>
        Private _RDIntCalHistoryId As Nullable(Of Int32)
        Private _AccountHeadId As Nullable(Of Int32)
        Private _ToDate As Nullable(Of DateTime)
        Private _CalculationDate As Nullable(Of DateTime)
        Private _NoOfRecords As Nullable(Of Int32)
        Private _PostingType As String
        Private _PostDate As Nullable(Of DateTime)
        Private _Posted As Nullable(Of Boolean)
        Private _RecsPosted As Nullable(Of Int32)

        ''' <summary>
        ''' Leaves every field as Nothing, including Posted, whose column default of 0 is not
        ''' applied here. Callers set the properties one by one afterwards.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies the nine arguments into the fields in the same order as the properties below.
        ''' Several arguments share a type (four Int32? and three DateTime?), so swapping two
        ''' positional arguments still compiles, and named arguments avoid that. For example,
        ''' passing Nothing for postdate leaves PostDate.HasValue False.
        ''' </summary>
        Public Sub New(ByVal rdintcalhistoryid As Nullable(Of Int32), ByVal accountheadid As Nullable(Of Int32), ByVal todate As Nullable(Of DateTime), ByVal calculationdate As Nullable(Of DateTime), ByVal noofrecords As Nullable(Of Int32), ByVal postingtype As String, ByVal postdate As Nullable(Of DateTime), ByVal posted As Nullable(Of Boolean), ByVal recsposted As Nullable(Of Int32))

            Me._RDIntCalHistoryId = rdintcalhistoryid
            Me._AccountHeadId = accountheadid
            Me._ToDate = todate
            Me._CalculationDate = calculationdate
            Me._NoOfRecords = noofrecords
            Me._PostingType = postingtype
            Me._PostDate = postdate
            Me._Posted = posted
            Me._RecsPosted = recsposted

        End Sub

        ''' <summary>
        ''' The attribute marks this column as identity, auto-increment, primary key and read-only,
        ''' yet the setter still stores any value given. The attribute only describes the column,
        ''' and whatever code consumes it decides whether this value is written.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RDIntCalHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RDIntCalHistoryId() As Nullable(Of Int32)
            Get
                Return Me._RDIntCalHistoryId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._RDIntCalHistoryId = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a foreign key into AccountHeadId of g_AccountHead and is declared non-null in
        ''' the database. The Nullable type still accepts Nothing here, so nothing in this class
        ''' rejects a missing value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Int32)
            Get
                Return Me._AccountHeadId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._AccountHeadId = Value
            End Set
        End Property

        ''' <summary>
        ''' ToDate and CalculationDate below are both declared as non-null datetime columns. The
        ''' setters accept Nothing and any DateTime without checking how the two dates relate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return Me._ToDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._ToDate = Value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CalculationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CalculationDate() As Nullable(Of DateTime)
            Get
                Return Me._CalculationDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._CalculationDate = Value
            End Set
        End Property

        ''' <summary>
        ''' This is one of three columns here with AllowDbNull True, together with PostDate and
        ''' RecsPosted. For it, Nothing is a legitimate stored value rather than only an unset
        ''' field.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NoOfRecords", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property NoOfRecords() As Nullable(Of Int32)
            Get
                Return Me._NoOfRecords
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._NoOfRecords = Value
            End Set
        End Property

        ''' <summary>
        ''' Maps to a non-null char column of size 1. The setter neither trims nor checks length, so
        ''' a longer string or Nothing is held exactly as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PostingType", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
        Public Overridable Property PostingType() As String
            Get
                Return Me._PostingType
            End Get
            Set(ByVal Value As String)
                Me._PostingType = Value
            End Set
        End Property

        ''' <summary>
        ''' This column allows nulls in the database. No code here ties PostDate to Posted, so
        ''' setting one leaves the other unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PostDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property PostDate() As Nullable(Of DateTime)
            Get
                Return Me._PostDate
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._PostDate = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute records a column default of 0 for this bit column, but the field starts as
        ''' Nothing. A new instance therefore reports Posted.HasValue as False, rather than a value
        ''' of False, until it is set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Posted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property Posted() As Nullable(Of Boolean)
            Get
                Return Me._Posted
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                Me._Posted = Value
            End Set
        End Property

        ''' <summary>
        ''' This is a nullable int column. No code here compares it with NoOfRecords, so any pair of
        ''' counts, including Nothing in either, can be stored.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RecsPosted", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RecsPosted() As Nullable(Of Int32)
            Get
                Return Me._RecsPosted
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._RecsPosted = Value
            End Set
        End Property

    End Class

End Namespace
