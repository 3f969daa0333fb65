Imports System
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary


Namespace Model
	''' <summary>
	''' Object representation of table 't1'.
	''' </summary>
	Public Class t1
		#Region " Member Variables "

        ''' <summary>
        ''' This field is Nullable so that a NULL RowId can be held apart from 0. The class never
        ''' assigns it on its own, so it stays empty until the constructor or the setter supplies a
        ''' value.
        ''' </summary>
        Private _RowId As Nullable(Of Int32)
        ''' <summary>
        ''' Nothing stands for a NULL column, while an empty string is kept as a distinct value.
        ''' </summary>
        Private _GroupTitle As String
        Private _ColumnName As String
        ''' <summary>
        ''' Decimal carries the money column's values. The attribute records SqlMoney as the
        ''' provider type, but nothing here limits a value to money's range or scale.
        ''' </summary>
        Private _Amount As Nullable(Of Decimal)
        ''' <summary>
        ''' This field is Nullable so that an unset order stays distinct from 0.
        ''' </summary>
        Private _ColumnOrder As Nullable(Of Int32)

		#End Region
		#Region " Constructors "

		''' <summary>
		''' Creates a new <see cref="t1"/> instance.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Creates a new <see cref="t1"/> instance.
		''' </summary>
        Public Sub New(ByVal rowid As Nullable(Of Int32), ByVal grouptitle As String, ByVal columnname As String, ByVal amount As Nullable(Of Decimal), ByVal columnorder As Nullable(Of Int32))
            ' Each argument is stored as given, without validation. Nothing leaves the matching
            ' Nullable field without a value.
            Me._RowId = rowid
            Me._GroupTitle = grouptitle
            Me._ColumnName = columnname
            Me._Amount = amount
            Me._ColumnOrder = columnorder
		End Sub

		#End Region
		#Region " Public Properties "
        ''' <summary>
		''' RowId - Database column: int
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="RowId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RowId() As Nullable(Of Int32)
            Get
                ' The getter returns an empty Nullable when unset, so callers should check
                ' HasValue before reading Value.
                Return _RowId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                ' Assigning Nothing clears the value rather than setting it to 0.
                _RowId = Value
            End Set
        End Property

        ''' <summary>
		''' GroupTitle - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="GroupTitle", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property GroupTitle() As String
            Get
                ' The getter returns the stored string unchanged, including Nothing.
                Return _GroupTitle
            End Get
            Set(ByVal Value As String)
                ' The attribute declares a ColumnSize of 100, but this setter does not check
                ' length.
                _GroupTitle = Value
            End Set
        End Property

        ''' <summary>
		''' ColumnName - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ColumnName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ColumnName() As String
            Get
                ' The getter returns the stored string unchanged, including Nothing.
                Return _ColumnName
            End Get
            Set(ByVal Value As String)
                ' The value is stored without checks, and the 100-character ColumnSize is not
                ' enforced here.
                _ColumnName = Value
            End Set
        End Property

        ''' <summary>
		''' Amount - Database column: money
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Amount() As Nullable(Of Decimal)
            Get
                ' The getter returns an empty Nullable when unset. A decimal such as 12.5 is
                ' returned exactly as stored.
                Return _Amount
            End Get
            Set(ByVal Value As Nullable(Of Decimal))
                ' The value is stored without rounding, so any scale the column cannot hold is
                ' left for the database to handle.
                _Amount = Value
            End Set
        End Property

        ''' <summary>
		''' ColumnOrder - Database column: int
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ColumnOrder", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ColumnOrder() As Nullable(Of Int32)
            Get
                ' The getter returns an empty Nullable when unset, so callers should check
                ' HasValue before sorting or comparing on it.
                Return _ColumnOrder
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                ' The value is stored as given. Neither duplicates nor negative values are
                ' rejected.
                _ColumnOrder = Value
            End Set
        End Property
		#End Region
	End Class
End Namespace
