' Holds one row that links a machine, identified by its MAC address, to an org element and to two
' terminal-role flags, plus who created or last changed the row and when. The class never
' validates, derives or converts anything. Values go in through the nine-argument constructor or
' the property setters and come back unchanged from the getters. Each property carries an
' AdDbColumnInfo attribute that records its column's name, database type, size, precision,
' nullability and key flags, but the class itself never reads that metadata.
Namespace Model
    Public Class b_MachineTransactionMapping

#Region " Variable declaration "

        ''' <summary>
        ''' Backing field for the row key; it stays Nothing until a caller sets it. The attribute
        ''' marks the column as an identity, auto-increment, read-only primary key, yet the setter
        ''' here still accepts any value.
        ''' </summary>
        Private _MachineTransactionMappingId As Nullable(Of Decimal)
        Private _OrgelementId As Nullable(Of Decimal)
        ''' <summary>
        ''' Stays Nothing until assigned. The column metadata gives a fixed-width char column of 17,
        ''' which is exactly six two-digit hex pairs joined by five separators (6×2+5). Neither
        ''' setter nor constructor checks the length or format.
        ''' </summary>
        Private _MacAddress As String
        ''' <summary>
        ''' The two role flags are independent: nothing stops both being True, both False, or either
        ''' one being Nothing.
        ''' </summary>
        Private _IsCashierTerminal As Nullable(Of Boolean)
        Private _IsTellerTerminal As Nullable(Of Boolean)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifyBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Leaves every field at Nothing, for callers that fill the properties one at a time.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument straight into its field, in the same order as the fields are
        ''' declared. Arguments are positional, and several share a type (two Decimal, two Boolean,
        ''' two Int32, two DateTime), so swapping a pair still compiles and silently stores values
        ''' in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal machinetransactionmappingid As Nullable(Of Decimal), ByVal orgelementid As Nullable(Of Decimal), ByVal macaddress As String, ByVal iscashierterminal As Nullable(Of Boolean), ByVal istellerterminal As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._MachineTransactionMappingId = machinetransactionmappingid
            Me._OrgelementId = orgelementid
            Me._MacAddress = macaddress
            Me._IsCashierTerminal = iscashierterminal
            Me._IsTellerTerminal = istellerterminal
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Public Property "

        ''' <summary>
        ''' AllowDbNull is False while the property type is nullable, so a Nothing key is
        ''' representable in the object even though the column forbids it. ColumnOrdinal is 0 on
        ''' every property in this class, so it cannot tell columns apart. Every property is
        ''' Overridable, so a subclass may change any getter or setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="MachineTransactionMappingId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
          Public Overridable Property MachineTransactionMappingId() As Nullable(Of Decimal)
            Get
                Return Me._MachineTransactionMappingId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._MachineTransactionMappingId = value
            End Set
        End Property

        ''' <summary>
        ''' Numeric(18,0) like the key, but the attribute does not flag it as a foreign key, and
        ''' FkTableName and FkColumnName are Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="OrgelementId", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
          Public Overridable Property OrgelementId() As Nullable(Of Decimal)
            Get
                Return Me._OrgelementId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._OrgelementId = value
            End Set
        End Property

        ''' <summary>
        ''' The column is declared non-nullable, but the String property may still hold Nothing or
        ''' any length; nothing here enforces the limit of 17.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="MacAddress", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
          Public Overridable Property MacAddress() As String
            Get
                Return Me._MacAddress
            End Get
            Set(ByVal value As String)
                Me._MacAddress = value
            End Set
        End Property

        ''' <summary>
        ''' A bit column that allows nulls, so the property carries three states: True, False and
        ''' Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsCashierTerminal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
          Public Overridable Property IsCashierTerminal() As Nullable(Of Boolean)
            Get
                Return Me._IsCashierTerminal
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._IsCashierTerminal = value
            End Set
        End Property

        ''' <summary>
        ''' Same shape as IsCashierTerminal and stored separately; setting one never changes the
        ''' other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsTellerTerminal", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
          Public Overridable Property IsTellerTerminal() As Nullable(Of Boolean)
            Get
                Return Me._IsTellerTerminal
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._IsTellerTerminal = value
            End Set
        End Property

        ''' <summary>
        ''' The audit user ids are Int32 (int, precision 10), unlike the Decimal ids above. The
        ''' class never fills them itself.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
          Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Metadata describes a datetime column with precision 23 and scale 3, meaning milliseconds
        ''' in the text form. The property keeps whatever DateTime the caller supplies and never
        ''' stamps the current time.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
          Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Set only by callers, like CreatedBy; no code here copies CreatedBy into it or updates it
        ''' when other properties change.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
          Public Overridable Property LastModifyBy() As Nullable(Of Int32)
            Get
                Return Me._LastModifyBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                Me._LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing keeps this later than or equal to CreatedOn, and no setter touches it
        ''' automatically when the row changes.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
          Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class
End Namespace
