' Holds one training schedule record as an in-memory object whose twelve properties each wrap a
' private backing field and carry an AdDbColumnInfoAttribute describing the matching database
' column. Data enters through the parameterless constructor followed by property setters, or
' through the twelve-argument constructor that fills every field in one call. Either way the
' getters return exactly what was stored, with no validation, conversion or defaulting. Column
' facts such as key, identity, foreign-key target, size and provider type live only in the
' attributes, where reflection-based code can read them while the property bodies stay trivial.
' Every property is Overridable, so a subclass can intercept reads or writes.
Namespace Model
Public Class t_TrainingSchedule
	''' <summary>
	''' Nullable, so an object can exist with no id, which is the state the parameterless
	''' constructor leaves it in.
	''' </summary>
	Private _TrainingScheduleId As System.Nullable(Of System.Int32)
	''' <summary>
	''' The attribute flags this column as primary key, identity, auto-increment and read-only.
	''' Those flags are metadata only: the setter below still accepts any value a caller assigns.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TrainingScheduleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property TrainingScheduleId() As System.Nullable(Of System.Int32)
		Get
			Return _TrainingScheduleId
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_TrainingScheduleId = Value
		End Set
	End Property
	Private _CourseId As System.Nullable(Of System.Int32)
	''' <summary>
	''' The attribute names t_Course.CourseId as the foreign-key target. The class keeps only the
	''' integer id and no reference to a course object, so any course lookup happens in other code.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CourseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CourseId", FkTableName:="t_Course", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CourseId() As System.Nullable(Of System.Int32)
		Get
			Return _CourseId
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_CourseId = Value
		End Set
	End Property
	Private _DateFrom As System.Nullable(Of System.DateTime)
	''' <summary>
	''' Recorded as a datetime with precision 23 and scale 3. Nothing in this class compares
	''' DateFrom with DateTo, so a schedule whose end precedes its start can be built and stored
	''' here.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property DateFrom() As System.Nullable(Of System.DateTime)
		Get
			Return _DateFrom
		End Get
		Set(ByVal Value As System.Nullable(Of System.DateTime))
			_DateFrom = Value
		End Set
	End Property
	Private _DateTo As System.Nullable(Of System.DateTime)
	''' <summary>
	''' Shares the datetime metadata of DateFrom. The two dates are independent fields with no link
	''' between them inside the class.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateTo", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property DateTo() As System.Nullable(Of System.DateTime)
		Get
			Return _DateTo
		End Get
		Set(ByVal Value As System.Nullable(Of System.DateTime))
			_DateTo = Value
		End Set
	End Property
	Private _NoOfParticipants As System.Nullable(Of System.Int32)
	''' <summary>
	''' Plain Int32 with no range check: zero, negative or very large counts are all accepted and
	''' returned unchanged.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NoOfParticipants", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property NoOfParticipants() As System.Nullable(Of System.Int32)
		Get
			Return _NoOfParticipants
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_NoOfParticipants = Value
		End Set
	End Property
	Private _ParticipantLevelId As System.Nullable(Of System.Int32)
	''' <summary>
	''' The attribute names t_ParticipantLevel.ParticipantLevelId as the foreign-key target. As with
	''' CourseId, only the id is held.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ParticipantLevelId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ParticipantLevelId", FkTableName:="t_ParticipantLevel", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property ParticipantLevelId() As System.Nullable(Of System.Int32)
		Get
			Return _ParticipantLevelId
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_ParticipantLevelId = Value
		End Set
	End Property
	''' <summary>
	''' The only reference-typed field, so it needs no Nullable wrapper to hold Nothing.
	''' </summary>
	Private _Venue As String
	''' <summary>
	''' The attribute records a varchar of size 255, but the setter neither trims nor truncates. A
	''' 300-character venue is kept in full here, and any length limit applies only where the value
	''' is written out.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Venue", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Public Overridable Property Venue() As String
		Get
			Return _Venue
		End Get
		Set(ByVal Value As String)
			_Venue = Value
		End Set
	End Property
	Private _IsCompleted As System.Nullable(Of System.Boolean)
	''' <summary>
	''' The attribute records a nullable bit with a default of 0. The class itself applies no
	''' default, so a fresh object holds Nothing here rather than False until a caller or the
	''' constructor sets it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsCompleted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Public Overridable Property IsCompleted() As System.Nullable(Of System.Boolean)
		Get
			Return _IsCompleted
		End Get
		Set(ByVal Value As System.Nullable(Of System.Boolean))
			_IsCompleted = Value
		End Set
	End Property
	Private _CreatedBy As System.Nullable(Of System.Int32)
	''' <summary>
	''' The first of four audit fields, all flagged AllowDbNull True. The class never fills them
	''' itself: callers must set the creator and modifier ids and times explicitly.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_CreatedBy = Value
		End Set
	End Property
	Private _CreatedOn As System.Nullable(Of System.DateTime)
	''' <summary>
	''' HasDefaultValue is True in the attribute, yet the field still starts as Nothing in memory.
	''' Any default is applied outside this class.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As System.Nullable(Of System.DateTime))
			_CreatedOn = Value
		End Set
	End Property
	Private _LastModifiedBy As System.Nullable(Of System.Int32)
	''' <summary>
	''' Like CreatedBy, this holds an Int32 id with no foreign-key flag in its attribute, so no link
	''' to another table is recorded for it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal Value As System.Nullable(Of System.Int32))
			_LastModifiedBy = Value
		End Set
	End Property
	Private _LastModifiedOn As System.Nullable(Of System.DateTime)
	''' <summary>
	''' The class does not stamp this field when other properties change. Setting Venue, for
	''' example, leaves LastModifiedOn as it was.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal Value As System.Nullable(Of System.DateTime))
			_LastModifiedOn = Value
		End Set
	End Property
	''' <summary>
	''' Leaves all twelve fields at Nothing, for callers that fill the object one property at a
	''' time.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' Parameters follow the column order of the properties. Seven of them are Nullable(Of Int32)
	''' and four are Nullable(Of DateTime), so passing courseid and participantlevelid in swapped
	''' positions still compiles and silently stores each id in the other field.
	''' </summary>
	Public Sub New(ByVal trainingscheduleid As System.Nullable(Of System.Int32), ByVal courseid As System.Nullable(Of System.Int32), ByVal datefrom As System.Nullable(Of System.DateTime), ByVal dateto As System.Nullable(Of System.DateTime), ByVal noofparticipants As System.Nullable(Of System.Int32), ByVal participantlevelid As System.Nullable(Of System.Int32), ByVal venue As String, ByVal iscompleted As System.Nullable(Of System.Boolean), ByVal createdby As System.Nullable(Of System.Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of System.Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
		' Assigns the backing fields directly instead of going through the Overridable setters, so
		' a subclass that overrides a setter does not see these initial values pass through its
		' code.
		Me._TrainingScheduleId = trainingscheduleid
		Me._CourseId = courseid
		Me._DateFrom = datefrom
		Me._DateTo = dateto
		Me._NoOfParticipants = noofparticipants
		Me._ParticipantLevelId = participantlevelid
		' Stored as given, including Nothing or a string longer than the 255 recorded in the
		' attribute.
		Me._Venue = venue
		' Nothing is kept as Nothing here; it is not turned into the column default of 0.
		Me._IsCompleted = iscompleted
		Me._CreatedBy = createdby
		' Audit values come only from the arguments. The constructor does not substitute the
		' current time when createdon is Nothing.
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub
End Class
End Namespace
