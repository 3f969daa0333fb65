Imports System
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary


Namespace Model
	''' <summary>
	''' Object representation of table 'sysFKeysTable'.
	''' </summary>
	Public Class sysFKeysTable
		#Region " Member Variables "

        ''' <summary>
        ''' Each string field is Nothing when unset. Insert then writes SQL NULL, and BuildList
        ''' leaves the field Nothing when the column is NULL.
        ''' </summary>
        Private _foreign_key_name As String
        ''' <summary>
        ''' This field is Nullable so that "no value" stays distinct from 0. Insert sends NULL for
        ''' no value, and BuildList leaves it empty for a NULL column.
        ''' </summary>
        Private _keycnt As Nullable(Of Int16)
        ''' <summary>
        ''' Like the other string fields, an empty string is kept as an empty string and is never
        ''' turned into NULL on insert.
        ''' </summary>
        Private _foreign_table As String
        ''' <summary>
        ''' Together with _foreign_column_2, this holds a pair of column names. The model does not
        ''' require either one to be set.
        ''' </summary>
        Private _foreign_column_1 As String
        Private _foreign_column_2 As String
        ''' <summary>
        ''' Pairs with _primary_column_1 and _primary_column_2 the way _foreign_table pairs with the
        ''' foreign column fields. No relation between them is checked here.
        ''' </summary>
        Private _primary_table As String
        Private _primary_column_1 As String
        Private _primary_column_2 As String

		#End Region
		#Region " Constructors "

		''' <summary>
		''' Creates a new <see cref="sysFKeysTable"/> instance.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Creates a new <see cref="sysFKeysTable"/> instance.
		''' </summary>
        Public Sub New(ByVal foreign_key_name As String, ByVal keycnt As Nullable(Of Int16), ByVal foreign_table As String, ByVal foreign_column_1 As String, ByVal foreign_column_2 As String, ByVal primary_table As String, ByVal primary_column_1 As String, ByVal primary_column_2 As String)
            ' Values are stored exactly as given, with no checks. Nothing arguments produce NULL
            ' columns on insert, and strings longer than the 255 ColumnSize declared on the
            ' properties are not caught here.
            Me._foreign_key_name = foreign_key_name
            ' Passing Nothing for keycnt gives an empty Nullable, not 0.
            Me._keycnt = keycnt
            Me._foreign_table = foreign_table
            Me._foreign_column_1 = foreign_column_1
            Me._foreign_column_2 = foreign_column_2
            Me._primary_table = primary_table
            Me._primary_column_1 = primary_column_1
            Me._primary_column_2 = primary_column_2
		End Sub

		#End Region
		#Region " Public Properties "
        ''' <summary>
		''' foreign_key_name - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="foreign_key_name", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property foreign_key_name() As String
            Get
                ' The property names must match the column names exactly. ToListOfObjects and
                ' ToDataTable map by property name, and the data access code reads and writes
                ' columns with these same names, so renaming a property breaks the mapping.
                Return _foreign_key_name
            End Get
            Set(ByVal Value As String)
                ' The setter does no trimming, length check or validation.
                _foreign_key_name = Value
            End Set
        End Property

        ''' <summary>
        ''' keycnt - Database column: smallint
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int16, ColumnDescription:="", ColumnName:="keycnt", ColumnOrdinal:=0, ColumnSize:=2, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Short), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=5, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt16), CoreDbType:="smallint")> _
        Public Overridable Property keycnt() As Nullable(Of Int16)
            Get
                ' Returns an empty Nullable rather than 0 when unset, so callers should check
                ' HasValue before reading Value.
                Return _keycnt
            End Get
            Set(ByVal Value As Nullable(Of Int16))
                ' Assigning Nothing clears the value, and Insert then writes NULL for keycnt.
                _keycnt = Value
            End Set
        End Property

        ''' <summary>
		''' foreign_table - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="foreign_table", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property foreign_table() As String
            Get
                ' The getter returns the stored reference unchanged and never returns an
                ' empty-string substitute for Nothing.
                Return _foreign_table
            End Get
            Set(ByVal Value As String)
                ' The value is stored as given. The 255-character ColumnSize in the attribute is
                ' not enforced here.
                _foreign_table = Value
            End Set
        End Property

        ''' <summary>
		''' foreign_column_1 - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="foreign_column_1", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property foreign_column_1() As String
            Get
                ' The getter returns Nothing when the column was NULL on read.
                Return _foreign_column_1
            End Get
            Set(ByVal Value As String)
                ' The value is stored without checks. The insert binds it as DbType.String.
                _foreign_column_1 = Value
            End Set
        End Property

        ''' <summary>
		''' foreign_column_2 - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="foreign_column_2", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property foreign_column_2() As String
            Get
                ' The getter returns Nothing when the column was NULL on read.
                Return _foreign_column_2
            End Get
            Set(ByVal Value As String)
                ' Assigning Nothing makes Insert write NULL for this column.
                _foreign_column_2 = Value
            End Set
        End Property

        ''' <summary>
		''' primary_table - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="primary_table", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property primary_table() As String
            Get
                ' The getter returns the stored name unchanged.
                Return _primary_table
            End Get
            Set(ByVal Value As String)
                ' The value is stored as given. No check ties it to the foreign-side fields.
                _primary_table = Value
            End Set
        End Property

        ''' <summary>
		''' primary_column_1 - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="primary_column_1", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property primary_column_1() As String
            Get
                ' The getter returns Nothing when the column was NULL on read.
                Return _primary_column_1
            End Get
            Set(ByVal Value As String)
                ' The value is stored without length or format checks.
                _primary_column_1 = Value
            End Set
        End Property

        ''' <summary>
		''' primary_column_2 - Database column: varchar
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="primary_column_2", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property primary_column_2() As String
            Get
                ' The getter returns Nothing when unset, which ToDataTable writes out as
                ' DBNull.Value.
                Return _primary_column_2
            End Get
            Set(ByVal Value As String)
                ' Assigning Nothing makes Insert write NULL for this column.
                _primary_column_2 = Value
            End Set
        End Property
		#End Region
	End Class
End Namespace
