' Holds one credit-type record in memory, with one property per database column and the column's
' schema described by the AdDbColumnInfo attribute on each property. The nine private fields are
' the only state, and each property reads and writes its own field with no checks or conversion.
' An instance can be built empty and filled through the setters, or filled all at once through the
' nine-argument constructor. Because every property is Overridable, a derived class can replace
' any getter or setter.
Namespace Model

    Public Class p_CreditType


        ''' <summary>
        ''' Nullable so the id can hold no value at all; its attribute marks the column as identity,
        ''' auto-increment, primary key and read-only.
        ''' </summary>
        Private _CreditTypeId As Nullable(Of Integer)
        Private _Code As String
        Private _Name As String
        Private _Remarks As String
        ''' <summary>
        ''' Code, Name and Status map to columns declared AllowDbNull:=False, but nothing in this
        ''' class enforces that, so each can still be Nothing here.
        ''' </summary>
        Private _Status As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' Audit fields: CreatedBy/CreatedOn and LastModifiedBy/LastModifiedOn are plain values
        ''' with no logic tying the two pairs together.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field at its default, so strings are Nothing and each Nullable has HasValue
        ''' = False until a setter runs.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Parameters follow the field order and are stored exactly as passed, with no validation,
        ''' trimming or defaulting; passing Nothing for credittypeid gives the same id state as the
        ''' empty constructor.
        ''' </summary>
        Public Sub New( _
            ByVal credittypeid As Nullable(Of Integer), _
            ByVal code As String, _
            ByVal name As String, _
            ByVal remarks As String, _
            ByVal status As Nullable(Of Integer), _
            ByVal createdby As Nullable(Of Integer), _
            ByVal createdon As Nullable(Of DateTime), _
            ByVal lastmodifiedby As Nullable(Of Integer), _
            ByVal lastmodifiedon As Nullable(Of DateTime) _
            )
            _CreditTypeId = credittypeid
            _Code = code
            _Name = name
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

        ''' <summary>
        ''' Every attribute in this class sets ColumnOrdinal:=0, so the ordinal cannot tell the
        ''' columns apart; anything reading this metadata has to use ColumnName.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreditTypeId", ColumnOrdinal:=0, DataType:=GetType(Integer), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, IsPrimaryKey:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsReadOnly:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property CreditTypeId() As Nullable(Of Integer)
            Get
                Return _CreditTypeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreditTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a varchar column of size 10, but the setter does not check
        ''' length, so a 12-character code is stored here unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, DataType:=GetType(String), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", ColumnSize:=10, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as varchar of size 100 and not nullable; as with Code, neither length nor
        ''' Nothing is checked when the value is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, DataType:=GetType(String), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", ColumnSize:=100, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Remarks is the only string column declared AllowDbNull:=True, so Nothing here matches
        ''' the column's own rule.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, DataType:=GetType(String), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", ColumnSize:=255, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as an int column that does not allow nulls, even though the property type
        ''' allows Nothing; the class gives no meaning to particular status values.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, DataType:=GetType(Integer), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property Status() As Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Status = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column; Nothing and a value are both valid for the declared schema.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, DataType:=GetType(Integer), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other columns, this attribute sets HasDefaultValue:=True, yet the property
        ''' applies no default itself, so a new instance still returns Nothing until something
        ''' assigns it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, DataType:=GetType(DateTime), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnSize:=8, DefaultValue:=0, HasDefaultValue:=True, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here links LastModifiedBy to LastModifiedOn, so one can be set while the other
        ''' stays Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, DataType:=GetType(Integer), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", ColumnSize:=4, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a nullable datetime column with HasDefaultValue:=False; the value is stored
        ''' and returned exactly as assigned, with no change to time zone or precision.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, DataType:=GetType(DateTime), DataTypeName:=Nothing, IsKey:=False, IsUnique:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, IsPrimaryKey:=False, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", ColumnSize:=8, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing)> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class

End Namespace
