' Holds one committee-member record as thirteen nullable values, each kept in a private field and
' exposed through an Overridable property. Each property carries an AdDbColumnInfo attribute that
' records its database column's type, size, nullability and key or foreign-key links. The code
' itself only stores values: no setter validates, converts, trims or defaults anything. An object
' is filled either property by property after the parameterless constructor, or all at once
' through the thirteen-argument constructor, which writes straight to the fields. No state is
' shared between instances and no call order is required.
Imports Microsoft.VisualBasic
Imports System
Imports AdDataAccessComponent

Namespace Model

	''' <summary>
	''' Every property is Public Overridable, so a subclass can replace any getter or setter, but
	''' neither constructor goes through the properties.
	''' </summary>
	Public Class p_CommitteeMember
#Region " Attributes "
		''' <summary>
		''' Stays Nothing on a newly built object unless a caller sets it; the attribute marks this
		''' column as identity, auto-increment, primary key and read-only.
		''' </summary>
		Private _CommitteeMemberId As Nullable(Of Integer)
		''' <summary>
		''' The attribute ties this to CommitteeId in p_Committee and declares the column not
		''' nullable, yet the field type still accepts Nothing, so a missing value is only caught
		''' outside this class.
		''' </summary>
		Private _CommitteeId As Nullable(Of Integer)
		''' <summary>
		''' Foreign key to p_CommitteeMemberType; like CommitteeId, its column is declared non-null
		''' while the field here can hold Nothing.
		''' </summary>
		Private _CommitteeMemberTypeId As Nullable(Of Integer)
		''' <summary>
		''' Foreign key to g_Designation whose column allows nulls, so Nothing here is a legitimate
		''' stored value rather than a gap.
		''' </summary>
		Private _DesignationId As Nullable(Of Integer)
		''' <summary>
		''' Foreign key to h_Employee, declared non-null in its column.
		''' </summary>
		Private _EmployeeId As Nullable(Of Integer)
		''' <summary>
		''' JoinDate and LeaveDate are both nullable datetime columns, and the class imposes no
		''' ordering between them; any pair, including a LeaveDate earlier than JoinDate, is kept as
		''' given.
		''' </summary>
		Private _JoinDate As Nullable(Of DateTime)
		Private _LeaveDate As Nullable(Of DateTime)
		''' <summary>
		''' A plain String, so its initial value is Nothing rather than an empty string; the column
		''' is varchar of size 255, and nothing here checks length.
		''' </summary>
		Private _Remarks As String
		''' <summary>
		''' Declared non-null in its column, but the class gives it no starting value, so it reads
		''' Nothing until assigned.
		''' </summary>
		Private _Status As Nullable(Of Integer)
		''' <summary>
		''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are nullable audit columns;
		''' nothing in this class stamps them, so whoever saves the record must set them.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		''' <summary>
		''' CreatedOn is the only column whose attribute sets HasDefaultValue to True.
		''' </summary>
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)


#End Region

#Region " Properties "

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for CommitteeMemberId.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeMemberId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CommitteeMemberId() As Nullable(Of Integer)
			Get
				' Returns the stored value unchanged; HasValue is False until a setter or the full
				' constructor assigns it.
				Return _CommitteeMemberId
			End Get
			Set(value As Nullable(Of Integer))
				' The setter is public even though the attribute says IsReadOnly, so any read-only
				' handling depends on code that reads the attribute, not on this class.
				_CommitteeMemberId = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for CommitteeId.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommitteeId", FkTableName:="p_Committee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CommitteeId() As Nullable(Of Integer)
			Get
				' Hands back whatever was last assigned, with no lookup against p_Committee.
				Return _CommitteeId
			End Get
			Set(value As Nullable(Of Integer))
				' Accepts Nothing despite the non-null column, and stores any integer without
				' checking that the committee exists.
				_CommitteeId = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for CommitteeMemberTypeId.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CommitteeMemberTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CommitteeMemberTypeId", FkTableName:="p_CommitteeMemberType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CommitteeMemberTypeId() As Nullable(Of Integer)
			Get
				' Returns the stored member-type key as is.
				Return _CommitteeMemberTypeId
			End Get
			Set(value As Nullable(Of Integer))
				' No check that the key exists in p_CommitteeMemberType; the value is stored
				' directly.
				_CommitteeMemberTypeId = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for DesignationId.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property DesignationId() As Nullable(Of Integer)
			Get
				' Nothing here means no designation, which the column allows.
				Return _DesignationId
			End Get
			Set(value As Nullable(Of Integer))
				' Stores the value directly, Nothing included.
				_DesignationId = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for EmployeeId.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property EmployeeId() As Nullable(Of Integer)
			Get
				' Returns the stored employee key as is.
				Return _EmployeeId
			End Get
			Set(value As Nullable(Of Integer))
				' Stores any integer or Nothing; the non-null rule from the attribute is not
				' applied here.
				_EmployeeId = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for JoinDate.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="JoinDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property JoinDate() As Nullable(Of DateTime)
			Get
				' Returns the stored date with its time portion intact; no truncation to a day
				' happens here.
				Return _JoinDate
			End Get
			Set(value As Nullable(Of DateTime))
				' The full DateTime, time included, is kept as given.
				_JoinDate = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for LeaveDate.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LeaveDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LeaveDate() As Nullable(Of DateTime)
			Get
				' Nothing means no leave date has been recorded on this object.
				Return _LeaveDate
			End Get
			Set(value As Nullable(Of DateTime))
				' Stored without comparison to JoinDate.
				_LeaveDate = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for Remarks.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
		Public Overridable Property Remarks() As String
			Get
				' May return Nothing, so callers that concatenate or measure it must allow for
				' that.
				Return _Remarks
			End Get
			Set(value As String)
				' Strings longer than the 255 declared in the attribute are kept whole here.
				_Remarks = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for Status.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property Status() As Nullable(Of Integer)
			Get
				' Nothing until assigned, even though the column is non-null.
				Return _Status
			End Get
			Set(value As Nullable(Of Integer))
				' Any integer is accepted; the class defines no allowed set of values.
				_Status = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for CreatedBy.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				' Returns the stored creator key as is.
				Return _CreatedBy
			End Get
			Set(value As Nullable(Of Integer))
				' Stored directly; nothing fills this automatically when the object is created.
				_CreatedBy = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for CreatedOn.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				' Returns Nothing unless a caller or the full constructor assigned a value; the
				' column default in the attribute is not applied here.
				Return _CreatedOn
			End Get
			Set(value As Nullable(Of DateTime))
				' Stored as given; the object's creation time is not captured automatically.
				_CreatedOn = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for LastModifiedBy.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				' Returns the stored modifier key as is.
				Return _LastModifiedBy
			End Get
			Set(value As Nullable(Of Integer))
				' Not updated when other properties change; the caller must set it.
				_LastModifiedBy = value
			End Set
		End Property

		''' -------------------------------------------------------------------------
		''' <summary>
		''' Represents the property for LastModifiedOn.
		''' </summary>
		''' -------------------------------------------------------------------------
		<AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				' Returns Nothing until assigned.
				Return _LastModifiedOn
			End Get
			Set(value As Nullable(Of DateTime))
				' Not refreshed by other setters; the caller must stamp it on each change.
				_LastModifiedOn = value
			End Set
		End Property


#End Region

#Region "Constructors"

		''' <summary>
		''' Leaves every field at its default, so each Nullable has HasValue False and Remarks is
		''' Nothing; values are then filled through the properties.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments map one to one, in declaration order, onto the fields; eight of them are
		''' Nullable(Of Integer) and four are Nullable(Of DateTime), so swapping two arguments of
		''' the same type compiles but puts values in the wrong columns.
		''' </summary>
		Public Sub New(ByVal committeememberid As Nullable(Of Integer), ByVal committeeid As Nullable(Of Integer), ByVal committeemembertypeid As Nullable(Of Integer), ByVal designationid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal joindate As Nullable(Of DateTime), ByVal leavedate As Nullable(Of DateTime), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			' Writes to the fields directly instead of calling the properties, so an overriding
			' setter in a subclass does not run for these values during construction.
			_CommitteeMemberId = committeememberid
			_CommitteeId = committeeid
			_CommitteeMemberTypeId = committeemembertypeid
			_DesignationId = designationid
			_EmployeeId = employeeid
			_JoinDate = joindate
			_LeaveDate = leavedate
			' A Remarks argument of Nothing stays Nothing; it is not turned into an empty string.
			_Remarks = remarks
			_Status = status
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			' After this line every field holds exactly the argument given, Nothing included, with
			' no defaults filled in for the audit columns.
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region

	End Class
End Namespace
