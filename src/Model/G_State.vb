' Holds one row of the g_State table as an object: an identity key, a state name, and four audit
' fields recording who created and last modified the row and when. Each public property reads and
' writes its own private backing field with no validation or side effect. Each property also
' carries a column-info attribute describing the matching database column's type, size,
' nullability and key role. The object can be built empty and filled one property at a time, or
' filled all at once through the six-argument constructor.
#Region " Imports "
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace Model
	
	''' <summary>
	''' This object represents the properties and methods of a g_State.
	''' </summary>
	Public Class g_State
	

		#Region " Declarations "
		''' <summary>
		''' Every field except the name is Nullable, so Nothing can stand for a value that is unset
		''' or NULL rather than forcing a default such as 0 or DateTime.MinValue.
		''' </summary>
		Private _StateId As Nullable(Of Integer)
		Private _StateName As String
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)
		#End Region
		

		#Region " Constructors "
		''' <summary>
		''' Leaves all six fields as Nothing, so a caller can set only the properties it needs.
		''' </summary>
		Public Sub New()
		
		End Sub
		
		''' <summary>
		''' Copies the arguments into the fields in declaration order with no checks; Nothing passed
		''' for any argument is stored as is.
		''' </summary>
		Public Sub New(ByVal stateid As Nullable(Of Integer), ByVal statename As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			_StateId = stateid
			_StateName = statename
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub
		#End Region


		#Region " Public Properties "	
			
			''' <summary>
			''' The attribute marks this column as the primary key, identity, auto-increment and
			''' read-only. The property is still Nullable and settable, so an object can exist with
			''' no id, and code can assign one directly.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StateId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property StateId() As Nullable(Of Integer)
				Get
					Return _StateId
				End Get
				Set(ByVal value As Nullable(Of Integer))
					_StateId = value
				End Set
			End Property
			
			''' <summary>
			''' The attribute describes a non-null varchar column of size 100. The setter accepts
			''' Nothing or any length, so those limits are not checked by this class.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="StateName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
			Public Overridable Property StateName() As String
				Get
					Return _StateName
				End Get
				Set(ByVal value As String)
					_StateName = value
				End Set
			End Property
			
			''' <summary>
			''' The audit columns, unlike StateId and StateName, are flagged AllowDbNull:=True,
			''' matching their Nullable property types.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property CreatedBy() As Nullable(Of Integer)
				Get
					Return _CreatedBy
				End Get
				Set(ByVal value As Nullable(Of Integer))
					_CreatedBy = value
				End Set
			End Property
			
			''' <summary>
			''' The attribute lists precision 23 and scale 3 for this datetime column; the property
			''' itself stores the full DateTime value unchanged.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
			Public Overridable Property CreatedOn() As Nullable(Of DateTime)
				Get
					Return _CreatedOn
				End Get
				Set(ByVal value As Nullable(Of DateTime))
					_CreatedOn = value
				End Set
			End Property
			
			''' <summary>
			''' Like CreatedBy, this is an Int32 column of size 4 that allows NULL, so Nothing here
			''' corresponds to a NULL column value.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
			Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
				Get
					Return _LastModifiedBy
				End Get
				Set(ByVal value As Nullable(Of Integer))
					_LastModifiedBy = value
				End Set
			End Property
			
			''' <summary>
			''' Described the same way as CreatedOn, so both timestamps share one storage shape and
			''' nullability.
			''' </summary>
			<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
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
