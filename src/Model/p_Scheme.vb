' Holds one scheme record in memory as eleven private fields. Each field is exposed through an
' Overridable property whose getter and setter only read and write that field. Each property
' carries an AdDbColumnInfoAttribute that records its column name, database type, size,
' nullability and key flags, so the column description sits beside the value. An instance is
' filled either through the eleven-argument constructor or through property sets after the empty
' constructor. Nothing in the class validates, converts or derives a value, so whatever is set is
' exactly what is read back.
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.Data.MetaData

Namespace Model

    ''' <summary>
    ''' Because every property is Overridable, a derived class can replace any getter or setter;
    ''' this class adds no behavior beyond storing values.
    ''' </summary>
    Public Class p_Scheme
        ''' <summary>
        ''' Value types are wrapped in Nullable so that an unset field reads as Nothing rather than
        ''' zero or the minimum date, keeping "no value" distinct from a real one.
        ''' </summary>
        Private _SchemeId As Nullable(Of Integer)
        Private _Code As String
        Private _Name As String
        Private _FromDate As Nullable(Of Date)
        Private _ToDate As Nullable(Of Date)
        Private _Remarks As String
        Private _Status As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)

        ''' <summary>
        ''' Every field is left at its default, which is Nothing for each Nullable and each String.
        ''' An object built this way has no SchemeId, Name or Status until they are set.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are copied into the fields in parameter order. Four parameters are Nullable(Of
        ''' Integer), four are Nullable(Of Date) and three are String, so swapping two of the same
        ''' type compiles but stores each value in the wrong field. For example, passing fromdate
        ''' and todate in reverse order swaps the scheme's date range.
        ''' </summary>
        Public Sub New(ByVal schemeid As Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal fromdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            _SchemeId = schemeid
            _Code = code
            _Name = name
            _FromDate = fromdate
            _ToDate = todate
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute marks this as the identity primary key and read-only, yet the setter is
        ''' public, so code that loads an existing row can still assign the id.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="SchemeId", AllowDbNull:=False, columnSize:=4, IsPrimaryKey:=True, CoreDbType:="int", IsIdentity:=True, IsAutoIncrement:=True, IsReadOnly:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property SchemeId() As Nullable(Of Integer)
            Get
                Return _SchemeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _SchemeId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute limits Code to 10 characters and allows null in the column. The setter
        ''' neither truncates nor checks length, so a longer string is held unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, columnName:="Code", AllowDbNull:=True, columnSize:=10, CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), DataType:=GetType(String))> _
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        ''' <summary>
        ''' Name is recorded as non-nullable with up to 100 characters, but the String field accepts
        ''' Nothing and any length.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, columnName:="Name", AllowDbNull:=False, columnSize:=100, CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), DataType:=GetType(String))> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' FromDate and ToDate are independent nullable dates. Either one may be Nothing, and
        ''' nothing here requires FromDate to fall on or before ToDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="FromDate", AllowDbNull:=True, columnSize:=8, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property FromDate() As Nullable(Of Date)
            Get
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _FromDate = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="ToDate", AllowDbNull:=True, columnSize:=8, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property ToDate() As Nullable(Of Date)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' Remarks is held as given; the 255-character size in the attribute is not applied when
        ''' the value is set.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, columnName:="Remarks", AllowDbNull:=True, columnSize:=255, CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), DataType:=GetType(String))> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Status is non-nullable in the column but typed Nullable(Of Integer), so Nothing can
        ''' still be held in memory. The meaning of its integer values is not defined in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="Status", AllowDbNull:=False, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property Status() As Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Status = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and LastModifiedBy are plain nullable integer ids. Unlike the key columns of
        ''' p_SchemeContributor, their attributes record no foreign key.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="CreatedBy", AllowDbNull:=True, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Of the eleven properties, only CreatedOn carries HasDefaultValue in its attribute. The
        ''' property itself still starts as Nothing until it is assigned.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="CreatedOn", AllowDbNull:=True, columnSize:=8, HasDefaultValue:=True, DefaultValue:=0, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="LastModifiedBy", AllowDbNull:=True, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn is not updated when another property changes. Code that edits the object
        ''' has to set it, together with LastModifiedBy, itself.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="LastModifiedOn", AllowDbNull:=True, columnSize:=8, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
