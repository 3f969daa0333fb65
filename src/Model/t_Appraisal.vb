Imports System.Data.SqlTypes
Imports Pelravia.Practices.Common.Data

Namespace Model
	''' <summary>
	''' Represents the entity object for table t_Appraisal.
	''' </summary>
	Public Class t_Appraisal

		''' <summary>
		''' Backing fields for the seven columns; all of them are nullable, so an object made with
		''' the empty constructor starts with every field set to Nothing.
		''' </summary>
		Private _AppraisalId As Integer?
		Private _TrainingScheduleId As Integer?
		Private _AppraisalParameterId As Integer?
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?


		''' <summary>
		''' Leaves every field Nothing for callers that set the properties one at a time afterwards.
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>
		''' Takes the seven values in column order and stores them without checks; any argument may
		''' be Nothing.
		''' </summary>
		Public Sub New(ByVal appraisalid As Integer?, ByVal trainingscheduleid As Integer?, ByVal appraisalparameterid As Integer?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
			_AppraisalId = appraisalid
			_TrainingScheduleId = trainingscheduleid
			_AppraisalParameterId = appraisalparameterid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub


		''' <summary>
		''' The metadata marks AppraisalId as an identity, auto-increment, read-only primary key
		''' with AllowDbNull False, while the property is still Integer? and can hold Nothing; every
		''' attribute in this class gives ColumnOrdinal 0, so the ordinal does not tell the columns
		''' apart.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="AppraisalId", DbType:=DbType.Int32, ColumnSize:=4, IsPrimaryKey:=True, DataType:=GetType(Integer), CoreDbType:="int", ColumnOrdinal:=0, AllowDbNull:=False, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32))> _
		Public Overridable Property AppraisalId() As Integer?
			Get
				Return _AppraisalId
			End Get
			Set
				_AppraisalId = Value
			End Set
		End Property

		''' <summary>
		''' The metadata marks this as a non-null foreign key to TrainingScheduleId in
		''' t_TrainingSchedule, but the setter stores any value, including Nothing, without checking
		''' it.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="TrainingScheduleId", DbType:=DbType.Int32, ColumnSize:=4, IsForeignKey:=True, FkColumnName:="TrainingScheduleId", FkTableName:="t_TrainingSchedule", DataType:=GetType(Integer), CoreDbType:="int", ColumnOrdinal:=0, AllowDbNull:=False, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32))> _
		Public Overridable Property TrainingScheduleId() As Integer?
			Get
				Return _TrainingScheduleId
			End Get
			Set
				_TrainingScheduleId = Value
			End Set
		End Property

		''' <summary>
		''' Has the same shape as TrainingScheduleId, pointing to AppraisalParameterId in
		''' t_AppraisalParameter, and is likewise non-null only in its metadata.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="AppraisalParameterId", DbType:=DbType.Int32, ColumnSize:=4, IsForeignKey:=True, FkColumnName:="AppraisalParameterId", FkTableName:="t_AppraisalParameter", DataType:=GetType(Integer), CoreDbType:="int", ColumnOrdinal:=0, AllowDbNull:=False, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32))> _
		Public Overridable Property AppraisalParameterId() As Integer?
			Get
				Return _AppraisalParameterId
			End Get
			Set
				_AppraisalParameterId = Value
			End Set
		End Property

		''' <summary>
		''' An audit column that allows null and has no default, which matches its Integer?
		''' property.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CreatedBy", DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Integer), CoreDbType:="int", ColumnOrdinal:=0, AllowDbNull:=True, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32))> _
		Public Overridable Property CreatedBy() As Integer?
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = Value
			End Set
		End Property

		''' <summary>
		''' The only column in this class with HasDefaultValue True; its precision of 23 and scale
		''' of 3 describe a datetime column, and SqlDateTime is its provider type.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="CreatedOn", DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), HasDefaultValue:=True, DefaultValue:=0, CoreDbType:="datetime", ColumnOrdinal:=0, AllowDbNull:=True, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime))> _
		Public Overridable Property CreatedOn() As DateTime?
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = Value
			End Set
		End Property

		''' <summary>
		''' Has the same metadata as CreatedBy except for the column name.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="LastModifiedBy", DbType:=DbType.Int32, ColumnSize:=4, DataType:=GetType(Integer), CoreDbType:="int", ColumnOrdinal:=0, AllowDbNull:=True, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32))> _
		Public Overridable Property LastModifiedBy() As Integer?
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = Value
			End Set
		End Property

		''' <summary>
		''' Has the same datetime metadata as CreatedOn but no default value, so nothing in the
		''' metadata fills it when it is left empty.
		''' </summary>
		<AdDbColumnInfo(ColumnName:="LastModifiedOn", DbType:=DbType.DateTime, ColumnSize:=8, DataType:=GetType(DateTime), CoreDbType:="datetime", ColumnOrdinal:=0, AllowDbNull:=True, ColumnDescription:="", IsUnique:=False, IsKey:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime))> _
		Public Overridable Property LastModifiedOn() As DateTime?
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = Value
			End Set
		End Property


	End Class

End Namespace
