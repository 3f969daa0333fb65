' Holds one ledger transaction row as a plain in-memory object. Each column has a private nullable
' backing field and a public Overridable property, and each property's AdDbColumnInfo attribute
' records the column name, database type, size, nullability and key or foreign-key role. Values
' arrive either through the empty constructor followed by property setters, or through the full
' constructor, which takes every column in one positional call. Getters and setters store and
' return values exactly as given, with no validation or conversion, so constraints written in the
' attributes are metadata only and are not checked by this class.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Pelravia.Bank.Data
Imports Pelravia.Bank.Model
Imports AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Every property is Overridable, so a derived type can intercept any get or set. Because no
	''' member holds logic, two instances with the same field values behave identically.
	''' </summary>
	Public Class re_TLedger

		#Region "Private Variables"

	    ''' <summary>
	    ''' Nullable(Of T) lets each value-type column tell "not set or database NULL" (Nothing)
	    ''' apart from a real 0, False or date. An empty instance can therefore be recognised by
	    ''' HasValue being False rather than by a guessed sentinel.
	    ''' </summary>
	    Private _TLedgerId As Nullable(Of Int32)
	    Private _TransactionDate As Nullable(Of DateTime)
	    Private _AccountId As Nullable(Of Int32)
	    Private _TransactionModeId As Nullable(Of Int32)
	    Private _TransactionTypeId As Nullable(Of Int32)
	    ''' <summary>
	    ''' String is a reference type, so Nothing already stands for an unset or NULL value here,
	    ''' and no Nullable wrapper is needed.
	    ''' </summary>
	    Private _InstrumentNumber As String
	    Private _InstrumentDate As Nullable(Of DateTime)
	    Private _Narration As String
	    ''' <summary>
	    ''' Decimal rather than Double keeps currency amounts free of binary rounding. For example,
	    ''' 0.1 + 0.2 adds to exactly 0.3.
	    ''' </summary>
	    Private _TransactionAmount As Nullable(Of Decimal)
	    Private _IsReconciled As Nullable(Of Boolean)
	    Private _OLedgerId As Nullable(Of Int32)
	    Private _CreatedBy As Nullable(Of Int32)
	    Private _CreatedOn As Nullable(Of DateTime)
	    Private _LastModifiedBy As Nullable(Of Int32)
	    Private _LastModifiedOn As Nullable(Of DateTime)

		#End Region

		#Region "Constructors"

		''' <summary>
		''' Leaves every field at Nothing, so a caller building a row this way must set each
		''' required column through its property before the object is complete.
		''' </summary>
		Public Sub New()
		End Sub

        ''' <summary>
        ''' Parameters map to fields strictly by position. Several neighbours share a type, such as
        ''' accountid, transactionmodeid and transactiontypeid, all Nullable(Of Int32). Swapping two
        ''' of them still compiles and silently stores each value in the wrong column, so callers
        ''' must keep the exact order. Passing Nothing for any argument is accepted and simply
        ''' leaves that column unset.
        ''' </summary>
        Public Sub New(ByVal tledgerid As Nullable(Of Int32), ByVal transactiondate As Nullable(Of DateTime), ByVal accountid As Nullable(Of Int32), ByVal transactionmodeid As Nullable(Of Int32), ByVal transactiontypeid As Nullable(Of Int32), ByVal instrumentnumber As String, ByVal instrumentdate As Nullable(Of DateTime), ByVal narration As String, ByVal transactionamount As Nullable(Of Decimal), ByVal isreconciled As Nullable(Of Boolean), ByVal oledgerid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _TLedgerId = tledgerid
            _TransactionDate = transactiondate
            _AccountId = accountid
            _TransactionModeId = transactionmodeid
            _TransactionTypeId = transactiontypeid
            _InstrumentNumber = instrumentnumber
            _InstrumentDate = instrumentdate
            _Narration = narration
            _TransactionAmount = transactionamount
            _IsReconciled = isreconciled
            _OLedgerId = oledgerid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

		#End Region

		#Region "Public Properties"

        ''' <summary>
        ''' The attribute marks this column as the primary key, identity, auto-increment and
        ''' read-only. Even so, the setter accepts any value, so this class itself does not keep a
        ''' caller from assigning an id. An instance built with the empty constructor has no id
        ''' until one is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TLedgerId() As Nullable(Of Int32)
            Get
                Return _TLedgerId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TLedgerId = value
            End Set
        End Property
		
        ''' <summary>
        ''' The attribute declares AllowDbNull:=False while the property stays nullable, so an
        ''' instance can hold Nothing here even though the column forbids NULL. Keeping it nullable
        ''' also avoids a default of DateTime.MinValue, which lies before the earliest date a SQL
        ''' Server datetime column can store.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property TransactionDate() As Nullable(Of DateTime)
            Get
                Return _TransactionDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _TransactionDate = value
            End Set
        End Property
		
        ''' <summary>
        ''' Declared as a foreign key to the AccountId column of re_Account, and non-nullable in the
        ''' database. The property itself checks neither that the account exists nor that a value
        ''' was given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="re_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountId = value
            End Set
        End Property
		
        ''' <summary>
        ''' Non-nullable int column with no foreign key declared. Any Int32 is stored as given,
        ''' because the property does not restrict the range.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionModeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionModeId() As Nullable(Of Int32)
            Get
                Return _TransactionModeId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TransactionModeId = value
            End Set
        End Property
		
        ''' <summary>
        ''' Same shape as TransactionModeId: a required int column with no declared foreign key,
        ''' held without range or existence checks.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionTypeId() As Nullable(Of Int32)
            Get
                Return _TransactionTypeId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _TransactionTypeId = value
            End Set
        End Property
		
        ''' <summary>
        ''' The attribute gives a varchar size of 50, but the setter does not check length. A longer
        ''' string, for example 60 characters, is kept whole in memory.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="InstrumentNumber", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property InstrumentNumber() As String
            Get
                Return _InstrumentNumber
            End Get
            Set(ByVal value As String)
                _InstrumentNumber = value
            End Set
        End Property
		
        ''' <summary>
        ''' Optional in both the attribute and the property. Nothing here ties this date to
        ''' TransactionDate; either may be earlier.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="InstrumentDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property InstrumentDate() As Nullable(Of DateTime)
            Get
                Return _InstrumentDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _InstrumentDate = value
            End Set
        End Property
		
        ''' <summary>
        ''' Declared as varchar up to 4000 characters and nullable. As with InstrumentNumber, length
        ''' is not checked when the value is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Narration", ColumnOrdinal:=0, ColumnSize:=4000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Narration() As String
            Get
                Return _Narration
            End Get
            Set(ByVal value As String)
                _Narration = value
            End Set
        End Property
		
        ''' <summary>
        ''' Mapped from a SQL Server money column (SqlMoney), which keeps four decimal places. A
        ''' Decimal such as 12.34567 held here carries more precision than that column can store.
        ''' The value is nullable, and its sign is not checked, so negative amounts are kept as
        ''' given.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="TransactionAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TransactionAmount() As Nullable(Of Decimal)
            Get
                Return _TransactionAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TransactionAmount = value
            End Set
        End Property
		
        ''' <summary>
        ''' A bit column held as Nullable(Of Boolean), so the property has three states: True, False
        ''' and Nothing. Code testing it must handle Nothing as well as False.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsReconciled", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsReconciled() As Nullable(Of Boolean)
            Get
                Return _IsReconciled
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsReconciled = value
            End Set
        End Property
		
        ''' <summary>
        ''' Optional foreign key to the OLedgerId column of re_OLedger. Nothing means this row has
        ''' no such link, and a set value is not checked for existence here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OLedgerId", FkTableName:="re_OLedger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property OLedgerId() As Nullable(Of Int32)
            Get
                Return _OLedgerId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _OLedgerId = value
            End Set
        End Property
		
        ''' <summary>
        ''' Audit column. Neither this property nor the constructors fill it automatically, so it
        ''' holds whatever the caller assigns, or Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property
		
        ''' <summary>
        ''' Nothing here stamps the current time, so the creation timestamp depends entirely on the
        ''' caller. The class also keeps no rule that it precedes LastModifiedOn.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
		
        ''' <summary>
        ''' Audit column paired with LastModifiedOn. The two are set independently, so one can
        ''' change without the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property
		
        ''' <summary>
        ''' Stored as given, like CreatedOn, with no automatic update when other properties change.
        ''' A caller that edits fields must set this itself if it should reflect the edit.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property
		
		#End Region

	End Class

End Namespace
