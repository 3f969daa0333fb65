' Holds one participant-level record as seven private fields behind overridable get/set
' properties, with no logic beyond storing and returning values. Each property carries an
' AdDbColumnInfoAttribute that describes its database column: type, size, nullability, key and
' identity flags. The class itself never reads or enforces that metadata. Objects are built either
' empty and filled property by property, or in one call to the seven-argument constructor.
Imports AdDataAccessComponent
Namespace Model
Public Class t_ParticipantLevel
    #Region " Class Member Declarations "
		''' <summary>
		''' Stays Nothing until assigned, so a newly built object has no id; its attribute marks the
		''' column as primary key, identity, auto-increment and read-only.
		''' </summary>
		Private _ParticipantLevelId as Nullable(Of Integer) 
		Private _ParticipantLevel as String 
		''' <summary>
		''' Nullable even though the attribute declares the column non-nullable, so Nothing here
		''' only means the value was never set.
		''' </summary>
		Private _RestrictByDesignation as Nullable(Of Boolean) 
		Private _CreatedBy as Nullable(Of Integer) 
		Private _CreatedOn as Nullable(Of DateTime) 
		Private _LastModifiedBy as Nullable(Of Integer) 
		Private _LastModifiedOn as Nullable(Of DateTime) 
	#End Region

	''' <summary>
	''' Leaves every field at its default: Nothing for the nullable fields and for the string.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Arguments are positional in the same order as the fields, so swapping the two Integer ids or
	''' the two DateTimes compiles but stores them in the wrong fields; any argument may be Nothing.
	''' </summary>
	Public Sub New(ByVal participantlevelid as Nullable(Of Integer), ByVal participantlevel as String, ByVal restrictbydesignation as Nullable(Of Boolean), ByVal createdby as Nullable(Of Integer), ByVal createdon as Nullable(Of DateTime), ByVal lastmodifiedby as Nullable(Of Integer), ByVal lastmodifiedon as Nullable(Of DateTime))
			Me._ParticipantLevelId = participantlevelid
			Me._ParticipantLevel = participantlevel
			Me._RestrictByDesignation = restrictbydesignation
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
	End Sub 

	#Region " Class Property Declarations "
	
			''' <summary>
			''' Every property in this class declares ColumnOrdinal 0, so ColumnName is the only
			''' attribute value that tells the columns apart.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ParticipantLevelId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property ParticipantLevelId() As Nullable(Of Integer)
				Get
					Return Me._ParticipantLevelId
				End Get
				Set (ByVal value As Nullable(Of Integer))
					' Assigns as given with no range or null check; because the property is
					' Overridable, a subclass can replace this behaviour.
					Me._ParticipantLevelId = value
				End Set
			End Property
			
			''' <summary>
			''' ColumnSize 100 describes the varchar column only; the setter does not truncate or
			''' reject longer strings, and it accepts Nothing although AllowDbNull is False.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ParticipantLevel", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
			Public Overridable Property ParticipantLevel() As String
				Get
					Return Me._ParticipantLevel
				End Get
				Set (ByVal value As String) 
					Me._ParticipantLevel = value
				End Set
			End Property
			
			''' <summary>
			''' ColumnSize 1 with CoreDbType bit; a True or False value fits, while Nothing has no
			''' matching column value because AllowDbNull is False.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="RestrictByDesignation", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
			Public Overridable Property RestrictByDesignation() As Nullable(Of Boolean)
				Get
					Return Me._RestrictByDesignation
				End Get
				Set (ByVal value As Nullable(Of Boolean))
					Me._RestrictByDesignation = value
				End Set
			End Property
			
			''' <summary>
			''' AllowDbNull is True here, so leaving this Nothing matches what the column permits,
			''' unlike the first three properties.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property CreatedBy() As Nullable(Of Integer)
				Get
					Return Me._CreatedBy
				End Get
				Set (ByVal value As Nullable(Of Integer))
					Me._CreatedBy = value
				End Set
			End Property
			
			''' <summary>
			''' Only this attribute sets HasDefaultValue to True, but the class applies no default
			''' itself: the field stays Nothing unless a caller or constructor assigns it.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property CreatedOn() As Nullable(Of DateTime)
				Get
					Return Me._CreatedOn
				End Get
				Set (ByVal value As Nullable(Of DateTime))
					Me._CreatedOn = value
				End Set
			End Property
			
			''' <summary>
			''' Same shape as CreatedBy: a nullable Int32 column with no default and no foreign-key
			''' link declared.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
				Get
					Return Me._LastModifiedBy
				End Get
				Set (ByVal value As Nullable(Of Integer))
					Me._LastModifiedBy = value
				End Set
			End Property
			
			''' <summary>
			''' Unlike CreatedOn, this attribute declares no default value, so nothing in the shown
			''' metadata supplies a value when it is left Nothing.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
				Get
					Return Me._LastModifiedOn
				End Get
				Set (ByVal value As Nullable(Of DateTime))
					Me._LastModifiedOn = value
				End Set
			End Property
			
#End Region
	
End Class
End Namespace
