' Holds one row of b_TempletFormulae as a plain object. Each column is a private Nullable field
' behind an Overridable property, and each property carries an AdDbColumnInfoAttribute giving that
' column's name, database type, size, nullability and key or foreign-key role. Values come in
' through the ten-argument constructor or the setters and go out only through the getters. The
' class stores what it is given and checks nothing, so any rule in the attribute metadata, such as
' a non-null column or a length limit, must be kept by the code that fills or saves the object.
#Region "Imports"
Imports AdDataAccessComponent
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace Model
    Public Class b_TempletFormulae

#Region "Constructors"
        ''' <summary>
        ''' Assigns nothing, so every Nullable field starts with HasValue False and Formula starts
        ''' as Nothing until the properties are set.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Arguments are positional and most share the type Nullable(Of Integer), so swapping rowno
        ''' and colno, or createdby and lastmodifiedby, compiles without error and silently stores
        ''' values in the wrong fields; keep the argument order in step with the assignments below.
        ''' </summary>
        Public Sub New(ByVal formulaid As Nullable(Of Integer), ByVal templetcolumnsid As Nullable(Of Integer), ByVal reportstructureid As Nullable(Of Integer), ByVal rowno As Nullable(Of Integer), ByVal colno As Nullable(Of Integer), ByVal formula As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Writes go straight to the backing fields rather than through the properties, so a
            ' setter overridden in a derived class does not run during construction.
            Me._FormulaId = formulaid
            Me._TempletColumnsId = templetcolumnsid
            Me._ReportStructureId = reportstructureid
            Me._RowNo = rowno
            Me._ColNo = colno
            Me._Formula = formula
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon

        End Sub
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' Each field is Nullable so an unset column can be told apart from zero: RowNo with no
        ''' value reads back as Nothing, while RowNo set to 0 reads back as 0.
        ''' </summary>
        Private _FormulaId As Nullable(Of Integer)
        Private _TempletColumnsId As Nullable(Of Integer)
        Private _ReportStructureId As Nullable(Of Integer)
        Private _RowNo As Nullable(Of Integer)
        Private _ColNo As Nullable(Of Integer)
        Private _Formula As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)


        ''' <summary>
        ''' The attribute marks FormulaId as primary key, identity, auto-increment and read-only,
        ''' yet the setter below accepts any value, so read-only is only metadata for whatever reads
        ''' the attribute and is not enforced by this property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FormulaId() As Nullable(Of Integer)
            Get
                Return _FormulaId
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                ' Stored unchanged with no range check; assigning Nothing leaves the key unset.
                _FormulaId = Value

            End Set
        End Property
        ''' <summary>
        ''' IsForeignKey with FkTableName b_TempletColumns records that this value refers to
        ''' TempletColumnsId in that table; the property does not check that such a row exists.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TempletColumnsId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TempletColumnsId", FkTableName:="b_TempletColumns", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TempletColumnsId() As Nullable(Of Integer)
            Get
                Return _TempletColumnsId
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _TempletColumnsId = Value

            End Set
        End Property
        ''' <summary>
        ''' Follows the same pattern, pointing at ReportStructureId in b_ReportStructure;
        ''' AllowDbNull is False, but the property still accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ReportStructureId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ReportStructureId", FkTableName:="b_ReportStructure", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ReportStructureId() As Nullable(Of Integer)
            Get
                Return _ReportStructureId
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _ReportStructureId = Value

            End Set
        End Property
        ''' <summary>
        ''' RowNo and the following ColNo are plain int columns with no key role; no range is
        ''' checked, so zero or negative numbers are stored as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RowNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RowNo() As Nullable(Of Integer)
            Get
                Return _RowNo
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _RowNo = Value

            End Set
        End Property
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ColNo() As Nullable(Of Integer)
            Get
                Return _ColNo
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _ColNo = Value

            End Set
        End Property
        ''' <summary>
        ''' The attribute describes a varchar column of size 50 that disallows null, but the setter
        ''' enforces neither, so a 60-character formula or Nothing is held unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Formula", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Formula() As String
            Get
                Return _Formula
            End Get
            Set(ByVal Value As String)

                _Formula = Value

            End Set
        End Property
        ''' <summary>
        ''' The four audit properties from here on are the only ones whose attribute sets
        ''' AllowDbNull True, so leaving them without a value agrees with the column metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _CreatedBy = Value

            End Set
        End Property
        ''' <summary>
        ''' Described as a datetime column with NumericScale 3, unlike the integer columns whose
        ''' scale is 255; the field keeps whatever DateTime is assigned, with no rounding here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))

                _CreatedOn = Value

            End Set
        End Property
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))

                _LastModifiedBy = Value

            End Set
        End Property
        ''' <summary>
        ''' Mirrors CreatedOn; the class never sets either timestamp itself, so both stay without a
        ''' value until a caller assigns them through the constructor or a setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))

                _LastModifiedOn = Value

            End Set
        End Property
#End Region
    End Class
End Namespace
