' Holds one mail request record as fifteen nullable values, each exposed through an Overridable
' property that only reads or writes its private backing field. Each property carries an
' AdDbColumnInfo attribute from the imported data access component, giving the column name,
' database type, size, nullability and key flags. Code that maps objects to and from rows can read
' these attributes instead of relying on property names alone. An object can start empty and be
' filled one property at a time, or be filled in one step through the fifteen-argument
' constructor. No property validates or converts its value, so any range or consistency rules must
' be applied by the callers.
Imports AdDataAccessComponent

Namespace Model
	''' <summary>
	'''  Domain model object for a mail request (hd_MailRequest).
	''' </summary>
	Public Class hd_MailRequest
        ''' <summary>
        ''' Leaves every backing field at Nothing, so a new object reports no value for any column
        ''' until a property is assigned. Code that creates the object first and then sets
        ''' properties one by one depends on this constructor.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Arguments are matched by position only. Several neighbours share a type, such as
        ''' requestdate, statusresponsedate, fromdate, todate and chequedate, which are all
        ''' Nullable(Of DateTime). Swapping two of them still compiles and silently stores the
        ''' values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal mailrequestid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal requestdate As System.Nullable(Of DateTime), ByVal typeofrequest As System.Nullable(Of Integer), ByVal status As System.Nullable(Of Boolean), ByVal statusresponsedate As System.Nullable(Of DateTime), ByVal fromdate As System.Nullable(Of DateTime), ByVal todate As System.Nullable(Of DateTime), ByVal chequeno As System.Nullable(Of Integer), ByVal chequedate As System.Nullable(Of DateTime), ByVal partyname As String, ByVal chequeamount As System.Nullable(Of Decimal), ByVal isrevoked As System.Nullable(Of Boolean))
                ' The key is stored exactly as given, including Nothing. The attribute on
                ' MailRequestId marks that column as identity and auto-increment, so callers
                ' creating a new record can pass Nothing here.
                _MailRequestId = mailrequestid
                _OrgElementId = orgelementid
                _AccountId = accountid
                _AccountHeadId = accountheadid
                _RequestDate = requestdate
                _TypeOfRequest = typeofrequest
                _Status = status
                _StatusResponseDate = statusresponsedate
                _FromDate = fromdate
                _ToDate = todate
                _ChequeNo = chequeno
                _ChequeDate = chequedate
                ' PartyName is a reference type, so Nothing is kept as is. Its length is not
                ' checked here against the column size of 50 declared on the property.
                _PartyName = partyname
                _ChequeAmount = chequeamount
                _IsRevoked = isrevoked
        End Sub
#Region "Properties"

		''' <summary>
		''' Nullable so that an object not yet saved can hold Nothing for the key, even though its
		''' column disallows nulls.
		''' </summary>
		Private _MailRequestId As System.Nullable(Of Integer)
        ''' <summary>
        ''' This is the only column flagged IsPrimaryKey, IsIdentity and IsReadOnly, and the only
        ''' one with AllowDbNull False. The attribute is only descriptive: it does not stop code
        ''' from assigning the property.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MailRequestId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property MailRequestId() As System.Nullable(Of Integer)
            Get
                Return _MailRequestId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                ' Assignment always succeeds regardless of the IsReadOnly flag on the attribute
                ' above. Whether a changed key ever reaches the database depends on the code that
                ' reads the attribute.
                _MailRequestId = Value
            End Set
        End Property

		Private _OrgElementId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Every attribute in this class uses ColumnOrdinal 0, so the ordinal does not tell columns
        ''' apart. ColumnName is the value that identifies each column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OrgElementId() As System.Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property

		Private _AccountId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Both this and AccountHeadId have IsForeignKey False with no FkTableName, so the
        ''' attribute records no link to another table.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

		Private _AccountHeadId As System.Nullable(Of Integer)
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _AccountHeadId = Value
            End Set
        End Property

		Private _RequestDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Precision 23 and scale 3 describe a datetime column that keeps milliseconds to three
        ''' digits. The .NET DateTime stored here can carry finer ticks than the column holds.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="RequestDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property RequestDate() As System.Nullable(Of DateTime)
            Get
                Return _RequestDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _RequestDate = Value
            End Set
        End Property

		Private _TypeOfRequest As System.Nullable(Of Integer)
        ''' <summary>
        ''' Stored as a plain integer code; nothing in this class gives its values a meaning or
        ''' limits their range.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TypeOfRequest", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TypeOfRequest() As System.Nullable(Of Integer)
            Get
                Return _TypeOfRequest
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _TypeOfRequest = Value
            End Set
        End Property

		''' <summary>
		''' Nullable(Of Boolean) gives three states, Nothing, True and False, matching a nullable
		''' bit column. Nothing is therefore not the same as False.
		''' </summary>
		Private _Status As System.Nullable(Of Boolean)
        ''' <summary>
        ''' ColumnSize 1 with CoreDbType bit.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property Status() As System.Nullable(Of Boolean)
            Get
                Return _Status
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                _Status = Value
            End Set
        End Property

		Private _StatusResponseDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Nothing here ties this date to Status. One can be set while the other is left as
        ''' Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="StatusResponseDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property StatusResponseDate() As System.Nullable(Of DateTime)
            Get
                Return _StatusResponseDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _StatusResponseDate = Value
            End Set
        End Property

		''' <summary>
		''' FromDate and ToDate are independent fields; neither setter checks that FromDate falls on
		''' or before ToDate.
		''' </summary>
		Private _FromDate As System.Nullable(Of DateTime)
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property FromDate() As System.Nullable(Of DateTime)
            Get
                Return _FromDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _FromDate = Value
            End Set
        End Property

		Private _ToDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Same datetime column description as FromDate, so both dates are held at the same
        ''' precision in the database.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As System.Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _ToDate = Value
            End Set
        End Property

		Private _ChequeNo As System.Nullable(Of Integer)
        ''' <summary>
        ''' Held as a 32-bit integer. A cheque number with a leading zero, such as 001234, comes
        ''' back as 1234 because integers drop leading zeros.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ChequeNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ChequeNo() As System.Nullable(Of Integer)
            Get
                Return _ChequeNo
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _ChequeNo = Value
            End Set
        End Property

		''' <summary>
		''' Independent of RequestDate and the FromDate to ToDate range; no ordering between these
		''' dates is enforced here.
		''' </summary>
		Private _ChequeDate As System.Nullable(Of DateTime)
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ChequeDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ChequeDate() As System.Nullable(Of DateTime)
            Get
                Return _ChequeDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _ChequeDate = Value
            End Set
        End Property

		Private _PartyName As String
        ''' <summary>
        ''' Maps to a varchar column of size 50. The .NET String may be longer or contain characters
        ''' outside the column's code page; how that is handled is left to the data access layer.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PartyName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property PartyName() As String
            Get
                Return _PartyName
            End Get
            Set(ByVal Value As String)
                _PartyName = Value
            End Set
        End Property

		Private _ChequeAmount As System.Nullable(Of Decimal)
        ''' <summary>
        ''' The column is money (ColumnSize 8, SqlMoney), which keeps four decimal places within
        ''' about plus or minus 922 trillion. A Decimal in .NET can hold more digits, so for example
        ''' 12.345678 is stored by the database as 12.3457.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="ChequeAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property ChequeAmount() As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing when no amount was set, which is distinct from an amount of 0.
                Return _ChequeAmount
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                _ChequeAmount = Value
            End Set
        End Property

		Private _IsRevoked As System.Nullable(Of Boolean)
        ''' <summary>
        ''' Nullable bit like Status, so Nothing, True and False are three separate states. Code
        ''' that tests this flag must decide how to treat Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsRevoked", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsRevoked() As System.Nullable(Of Boolean)
            Get
                Return _IsRevoked
            End Get
            Set(ByVal Value As System.Nullable(Of Boolean))
                ' Setting the flag only changes this field; no other property, such as Status, is
                ' updated with it.
                _IsRevoked = Value
            End Set
        End Property

#End Region

	End Class
End Namespace
