' Holds one row of the r_RatioFormulaBuilder table as eight nullable backing fields, each exposed
' through an Overridable property whose getter returns the field and whose setter stores the value
' unchanged. Each property carries an AdDbColumnInfo attribute describing its column: database
' type, size, nullability, and key, identity and foreign-key details. An instance can be created
' empty and filled property by property, or filled all at once through the eight-argument
' constructor. No call order is required, and the class holds no state beyond these fields.
Namespace Model

    ''' <summary>
    ''' Business Entity for database table r_RatioFormulaBuilder
    ''' </summary>
    Public Class r_RatioFormulaBuilder

#Region "Data Members"

        ''' <summary>
        ''' Nullable, so an instance that has not been saved can hold no key yet; the attribute on
        ''' the property marks this column as the identity, auto-increment, read-only primary key.
        ''' </summary>
        Private _RatioFormulaBuilderId As Nullable(Of Int32)
        ''' <summary>
        ''' Holds the CodeId of a b_Code row, as the foreign-key details on the GroupCodeId property
        ''' declare.
        ''' </summary>
        Private _GroupCodeId As Nullable(Of Int32)
        Private _Name As String
        Private _Caption As String
        ''' <summary>
        ''' The four audit fields are nullable both here and in their column attributes, so a record
        ''' may carry none of them.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region ' Data Members

#Region "Constructors"


        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its backing field in declaration order, with no validation or
        ''' defaulting; an argument passed as Nothing leaves its field without a value, as the
        ''' default constructor does. Keep the positional order: createdby and lastmodifiedby share
        ''' a type, as do createdon and lastmodifiedon, so swapping them still compiles.
        ''' </summary>
        Public Sub New(ByVal ratioformulabuilderid As Nullable(Of Int32), ByVal groupcodeid As Nullable(Of Int32), ByVal name As String, ByVal caption As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _RatioFormulaBuilderId = ratioformulabuilderid
            _GroupCodeId = groupcodeid
            _Name = name
            _Caption = caption
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region ' Constructors

#Region "Properties"

        ''' <summary>
        ''' The column is declared AllowDbNull False and IsReadOnly True, while the property stays
        ''' settable and nullable; the class itself enforces neither flag.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RatioFormulaBuilderId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RatioFormulaBuilderId() As Nullable(Of Int32)
            Get
                Return _RatioFormulaBuilderId
            End Get
            Set
                    ' Any value, Nothing included, is stored as given; setting it triggers no
                    ' change tracking or notification.
                    _RatioFormulaBuilderId = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a foreign key to b_Code.CodeId and not nullable in the database, yet the
        ''' property accepts Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="GroupCodeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property GroupCodeId() As Nullable(Of Int32)
            Get
                Return _GroupCodeId
            End Get
            Set
                    _GroupCodeId = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is a required varchar of size 255. The setter does not trim, check the length
        ''' or reject Nothing, so those limits hold only if callers respect them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set
                    _Name = Value
            End Set
        End Property

        ''' <summary>
        ''' Same varchar 255 shape as Name, but AllowDbNull is True, so Nothing is a valid stored
        ''' value for this column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Caption", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Caption() As String
            Get
                Return _Caption
            End Get
            Set
                    _Caption = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a plain int with IsForeignKey False, so the attribute records no table for
        ''' this user id.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set
                    _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as SQL datetime with precision 23 and scale 3, three fractional-second digits,
        ''' so a DateTime set here may carry finer ticks than the column keeps.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set
                    _CreatedOn = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set
                    _LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Mirrors the CreatedOn declaration. Nothing in the class sets this value or
        ''' LastModifiedBy when other properties change; the caller must assign both.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set
                    _LastModifiedOn = Value
            End Set
        End Property

#End Region ' Properties

    End Class

End Namespace
