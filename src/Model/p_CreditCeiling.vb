' Holds one credit ceiling record as a plain data object: nine nullable backing fields, each read
' and written through an overridable property with no checks or conversions. Each property carries
' an AdDbColumnInfoAttribute that records the matching database column's type, size, nullability,
' and identity, key and foreign-key settings. A caller either uses the empty constructor and then
' sets properties one by one, or passes all nine values at once in column order. No call order is
' required, and nothing is validated here, so column rules such as non-null amounts or the
' 255-character remarks limit fall to whatever code reads these attributes.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can replace a getter or setter, but every
''' accessor shown here just passes the backing field straight through.
''' </summary>
Public Class p_CreditCeiling

#Region " Member Variables "

        ''' <summary>
        ''' Nullable lets a new object exist before the database has assigned an identity value;
        ''' until then this stays Nothing.
        ''' </summary>
        Private _CreditCeilingId As Nullable(Of Int32)
        Private _TargetMarketId As Nullable(Of Int32)
        ''' <summary>
        ''' Decimal matches the money column declared on Amount; the class applies no scale or range
        ''' rounding itself.
        ''' </summary>
        Private _Amount As Nullable(Of Decimal)
        ''' <summary>
        ''' An ordinary reference-type String, so Nothing and an empty string are distinct values
        ''' here.
        ''' </summary>
        Private _Remarks As String
        ''' <summary>
        ''' Kept as a raw integer; no enumeration or set of allowed values is enforced in this
        ''' class.
        ''' </summary>
        Private _Status As Nullable(Of Int32)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every field at Nothing, so an object built this way has no values until its
    ''' properties are set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameters follow the field declaration order exactly, so a caller passing values
    ''' positionally must keep that order; swapping the two Int32 ids, for example, still compiles
    ''' because the types match.
    ''' </summary>
    Public Sub New( _
                      ByVal creditceilingid As Nullable(Of Int32), _
                      ByVal targetmarketid As Nullable(Of Int32), _
                      ByVal amount As Nullable(Of Decimal), _
                      ByVal remarks As String, _
                      ByVal status As Nullable(Of Int32), _
                      ByVal createdby As Nullable(Of Int32), _
                      ByVal createdon As Nullable(Of DateTime), _
                      ByVal lastmodifiedby As Nullable(Of Int32), _
                      ByVal lastmodifiedon As Nullable(Of DateTime) _
                    )

        ' Assigns each argument to its field as given, without null checks or defaults, so a
        ' Nothing argument leaves that field Nothing.
        Me._CreditCeilingId = creditceilingid
        Me._TargetMarketId = targetmarketid
        Me._Amount = amount
        Me._Remarks = remarks
        Me._Status = status
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Marked as identity, auto-increment, primary key and read-only with AllowDbNull False; the
    ''' setter below still accepts any value, so the property itself does not enforce read-only
    ''' status.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="CreditCeilingId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=True, _
        IsAutoIncrement:=True, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Integer), _
        IsPrimaryKey:=True, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=True, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property CreditCeilingId() As Nullable(Of Int32)
        Get
            ' Returns the Nullable wrapper itself, so callers must check HasValue before reading
            ' Value or handle Nothing.
            Return (Me._CreditCeilingId)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreditCeilingId = value
        End Set
    End Property
    ''' <summary>
    ''' Declared as a foreign key to TargetMarketId in p_TargetMarket; no check here that the
    ''' referenced row exists.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="TargetMarketId", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Integer), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=True, _
        FkColumnName:="TargetMarketId", _
        FkTableName:="p_TargetMarket", _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property TargetMarketId() As Nullable(Of Int32)
        Get
            Return (Me._TargetMarketId)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            ' Any Int32 or Nothing is stored, even though the attribute declares the column
            ' non-nullable.
            Me._TargetMarketId = value
        End Set
    End Property
    ''' <summary>
    ''' ColumnSize 8 and NumericPrecision 19 correspond to the 8-byte SQL money type, and SqlMoney
    ''' is named as the provider type.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Decimal, _
        ColumnDescription:="", _
        ColumnName:="Amount", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Decimal), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=19, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), _
        CoreDbType:="money")> _
    Public Overridable Property Amount() As Nullable(Of Decimal)
        Get
            Return (Me._Amount)
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' Stores the Decimal unchanged; a value with more fractional digits than money keeps
            ' is not rounded at this point.
            Me._Amount = value
        End Set
    End Property
    ''' <summary>
    ''' The only column here with a reference-type property; ColumnSize 255 with varchar gives a
    ''' 255-character limit that the setter below does not enforce.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.String, _
        ColumnDescription:="", _
        ColumnName:="Remarks", _
        ColumnOrdinal:=0, _
        ColumnSize:=255, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(String), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=255, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
        CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return (Me._Remarks)
        End Get
        Set(ByVal value As String)
            ' A 300-character string, for example, is kept in full here; any truncation or
            ' rejection happens outside this class.
            Me._Remarks = value
        End Set
    End Property
    ''' <summary>
    ''' AllowDbNull False, yet the property type is nullable, so Nothing can sit here until the
    ''' object is saved.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="Status", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=False, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Integer), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Int32)
        Get
            Return (Me._Status)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._Status = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the four columns above it, the audit columns from here on allow nulls, so Nothing is
    ''' an ordinary value for them.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="CreatedBy", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Integer), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
        Get
            Return (Me._CreatedBy)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Declares a column default with HasDefaultValue True, but this class never applies it; the
    ''' field stays Nothing unless a caller sets it.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="CreatedOn", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(DateTime), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=True, _
        DefaultValue:=0, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
        CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            ' SQL datetime (precision 23, scale 3) keeps three fractional-second digits, so a
            ' value read back after a round trip may differ from the one set here in
            ' sub-millisecond detail.
            Return (Me._CreatedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Same shape as CreatedBy, nullable and with no foreign-key link declared.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.Int32, _
        ColumnDescription:="", _
        ColumnName:="LastModifiedBy", _
        ColumnOrdinal:=0, _
        ColumnSize:=4, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(Integer), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=10, _
        NumericScale:=255, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
        CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
        Get
            Return (Me._LastModifiedBy)
        End Get
        Set(ByVal value As Nullable(Of Int32))
            Me._LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Same metadata as CreatedOn except that no default value is declared.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
        DbType:=System.Data.DbType.DateTime, _
        ColumnDescription:="", _
        ColumnName:="LastModifiedOn", _
        ColumnOrdinal:=0, _
        ColumnSize:=8, _
        IsUnique:=False, _
        IsKey:=False, _
        AllowDbNull:=True, _
        IsIdentity:=False, _
        IsAutoIncrement:=False, _
        DataTypeName:=Nothing, _
        DataType:=GetType(DateTime), _
        IsPrimaryKey:=False, _
        HasDefaultValue:=False, _
        DefaultValue:=Nothing, _
        IsReadOnly:=False, _
        IsForeignKey:=False, _
        FkColumnName:=Nothing, _
        FkTableName:=Nothing, _
        NumericPrecision:=23, _
        NumericScale:=3, _
        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
        CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return (Me._LastModifiedOn)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' No timestamp is filled in automatically; callers that want LastModifiedOn kept
            ' current must set it themselves.
            Me._LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
