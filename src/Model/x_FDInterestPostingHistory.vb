' Holds one row of the x_FDInterestPostingHistory table as an in-memory object, with each column
' exposed as a nullable property over a private backing field. Each property carries an
' AdDbColumnInfo attribute recording the column's name, database type, size, nullability, key and
' foreign-key details. The class does no validation or computation: getters return the field and
' setters store the value unchanged. No member reads another, so any order of construction and
' assignment is valid.
Imports System.Data
Imports AdDataAccessComponent

Namespace Model
'''<summary>
''' Domain class for the data project targeted to table "x_FDInterestPostingHistory".
'''</summary>
Public Class x_FDInterestPostingHistory

	#Region "Constructor"

		''' <summary>
		''' Parameterless constructor leaves every backing field at its Nullable default, with
		''' HasValue False, so an instance can be filled one property at a time.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Copies the twelve positional arguments straight into the backing fields, bypassing the
		''' Overridable setters, so a derived class's setter overrides do not run here. Several
		''' arguments share a type: five Integer? and six DateTime? values. Swapping, say, fromdate
		''' and todate therefore still compiles and silently stores the dates in the wrong columns.
		''' </summary>
		Public Sub New(ByVal fdinterestpostinghistoryid As System.Nullable(Of Integer),ByVal depositschemeid As System.Nullable(Of Integer),ByVal accountheadid As System.Nullable(Of Integer),ByVal fromdate As System.Nullable(Of DateTime),ByVal todate As System.Nullable(Of DateTime),ByVal calculationdate As System.Nullable(Of DateTime),ByVal postingdate As System.Nullable(Of DateTime),ByVal posted As System.Nullable(Of Boolean),ByVal createdby As System.Nullable(Of Integer),ByVal createdon As System.Nullable(Of DateTime),ByVal lastmodifiedby As System.Nullable(Of Integer),ByVal lastmodifiedon As System.Nullable(Of DateTime))
			' Taken as given, although the metadata on FDInterestPostingHistoryId marks the column
			' identity, auto-increment and read-only. Nothing in this class stops a caller from
			' supplying or changing it.
			_FDInterestPostingHistoryId = fdinterestpostinghistoryid
			_DepositSchemeId = depositschemeid
			_AccountHeadId = accountheadid
			_FromDate = fromdate
			_ToDate = todate
			_CalculationDate = calculationdate
			_PostingDate = postingdate
			_Posted = posted
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

	#End Region

	#Region "Properties"

		''' <summary>
		''' Metadata marks this as the primary key: a non-null 4-byte int, precision 10, identity,
		''' auto-increment and read-only. The property is still nullable, so an instance can exist
		''' with no key value at all.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FDInterestPostingHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property FDInterestPostingHistoryId As System.Nullable(Of Integer)
			Get
				Return _FDInterestPostingHistoryId
			End Get

			Set(ByVal Value As System.Nullable(Of Integer))
				_FDInterestPostingHistoryId = Value
			End Set
		End Property
		''' <summary>
		''' Backing field for the key, read and written only through the property and the full
		''' constructor.
		''' </summary>
		Private _FDInterestPostingHistoryId As System.Nullable(Of Integer)


		''' <summary>
		''' Metadata declares a non-null int foreign key to DepositSchemeId in d_DepositScheme. The
		''' class does not check that the referenced row exists.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DepositSchemeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DepositSchemeId", FkTableName:="d_DepositScheme", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property DepositSchemeId As System.Nullable(Of Integer)
			Get
				Return _DepositSchemeId
			End Get

			Set(ByVal Value As System.Nullable(Of Integer))
				_DepositSchemeId = Value
			End Set
		End Property
		Private _DepositSchemeId As System.Nullable(Of Integer)


		''' <summary>
		''' Metadata declares a non-null int foreign key to AccountHeadId in g_AccountHead. As with
		''' DepositSchemeId, any integer or Nothing is accepted here.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property AccountHeadId As System.Nullable(Of Integer)
			Get
				Return _AccountHeadId
			End Get

			Set(ByVal Value As System.Nullable(Of Integer))
				_AccountHeadId = Value
			End Set
		End Property
		Private _AccountHeadId As System.Nullable(Of Integer)


		''' <summary>
		''' Non-null SQL datetime column: 8 bytes, precision 23, scale 3. The property type still
		''' allows Nothing, so a missing value is not caught by this class.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property FromDate As System.Nullable(Of DateTime)
			Get
				Return _FromDate
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_FromDate = Value
			End Set
		End Property
		Private _FromDate As System.Nullable(Of DateTime)


		''' <summary>
		''' Non-null datetime like FromDate. No check ties the two together, so a ToDate earlier
		''' than FromDate is kept as is.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property ToDate As System.Nullable(Of DateTime)
			Get
				Return _ToDate
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_ToDate = Value
			End Set
		End Property
		Private _ToDate As System.Nullable(Of DateTime)


		''' <summary>
		''' Non-null datetime, stored independently of FromDate, ToDate and PostingDate with no
		''' ordering enforced between them.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CalculationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CalculationDate As System.Nullable(Of DateTime)
			Get
				Return _CalculationDate
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_CalculationDate = Value
			End Set
		End Property
		Private _CalculationDate As System.Nullable(Of DateTime)


		''' <summary>
		''' Unlike the three dates above, the metadata marks this column AllowDbNull True. Nothing
		''' in the class links it to Posted: Posted True with PostingDate Nothing, or the reverse,
		''' is held without complaint.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PostingDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property PostingDate As System.Nullable(Of DateTime)
			Get
				Return _PostingDate
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_PostingDate = Value
			End Set
		End Property
		Private _PostingDate As System.Nullable(Of DateTime)


		''' <summary>
		''' Non-null bit column. Nullable(Of Boolean) has three states, True, False and Nothing, and
		''' only the first two match the column's nullability in the metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Posted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
		Public Overridable Property Posted As System.Nullable(Of Boolean)
			Get
				Return _Posted
			End Get

			Set(ByVal Value As System.Nullable(Of Boolean))
				_Posted = Value
			End Set
		End Property
		Private _Posted As System.Nullable(Of Boolean)


		''' <summary>
		''' Nullable int audit column. Unlike DepositSchemeId and AccountHeadId, the metadata
		''' declares no foreign key for it.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get

			Set(ByVal Value As System.Nullable(Of Integer))
				_CreatedBy = Value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)


		''' <summary>
		''' Nullable datetime audit column. The setter stores whatever it is given, so the class
		''' never fills in a timestamp automatically.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_CreatedOn = Value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)


		''' <summary>
		''' Nullable int audit column with no foreign key in its metadata. Like CreatedBy, it is set
		''' only by the constructor or by explicit assignment.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get

			Set(ByVal Value As System.Nullable(Of Integer))
				_LastModifiedBy = Value
			End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Integer)


		''' <summary>
		''' Nullable datetime audit column. The setter, like every other in the class, only stores
		''' the value and does not update CreatedOn or any other field.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get

			Set(ByVal Value As System.Nullable(Of DateTime))
				_LastModifiedOn = Value
			End Set
		End Property
		''' <summary>
		''' Backing field for LastModifiedOn. Like the other eleven fields, it is written only by
		''' the full constructor and its own property setter.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

	#End Region

End Class
End Namespace
