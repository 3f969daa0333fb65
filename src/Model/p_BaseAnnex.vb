' Holds one p_BaseAnnex row in memory, one property per column, with every value type wrapped in
' Nullable so that Nothing can stand for an unset or NULL value. p_BaseAnnexDalc reads these
' properties to build its statements and fills them from readers and DataTables. Its reflection
' helpers map every public property by name, so a property added here needs a column of the same
' name. The AdDbColumnInfo attribute on each property records the column's database metadata, such
' as type, size, key and foreign-key details.
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Imports AdDataAccessComponent.Table
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
	#Region "p_BaseAnnex Class"
	''' <summary>
	''' p_BaseAnnex Class. 
	''' </summary>
	''' <remarks></remarks>
	Public Class p_BaseAnnex
		#Region "p_BaseAnnex Member Declaration"
		
		#End Region

		#Region "p_BaseAnnex Constructors"
		''' <summary>
		''' p_BaseAnnex Default Constructor
		''' </summary>
		''' <remarks></remarks>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' p_BaseAnnex Parameterise Constructor
		''' </summary>
		''' <remarks></remarks>
		Public Sub New(ByVal baseannexid As System.Nullable(Of Integer), ByVal name As String, ByVal coltypeid As System.Nullable(Of Integer), ByVal seqno As System.Nullable(Of Integer), ByVal allowdesign As System.Nullable(Of Boolean), ByVal status As System.Nullable(Of Integer))
			' Copies each argument straight into its field without checks. Passing Nothing leaves
			' that property unset, which Update treats as leaving the column as is and Insert
			' writes as NULL.
			_BaseAnnexId = baseannexid
			_Name = name
			_ColTypeId = coltypeid
			_SeqNo = seqno
			_AllowDesign = allowdesign
			_status = status

		End Sub	
		#End Region

		#Region "p_BaseAnnex Public Properties"
		''' <summary>
		''' p_BaseAnnex BaseAnnexId.
		''' </summary>
		''' <value>Type: System.Nullable(Of Integer)</value>
		''' <returns>System.Nullable(Of Integer)</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BaseAnnexId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public  Overridable Property BaseAnnexId() As System.Nullable(Of Integer)
			Get
				Return _BaseAnnexId
			End Get
			
			Set(value As System.Nullable(Of Integer))
				' Setters store values unchecked; a value that does not fit the column fails only
				' when the database runs the statement.
				_BaseAnnexId = Value
			End Set
		End Property		

			
		''' <summary>
		''' Key of the row; its attribute marks it as identity, primary key and read-only. Readers
		''' fill it, but Insert never sends it, and Update and Delete use it in their where clause
		''' when no Criteria is given.
		''' </summary>
		Private _BaseAnnexId As System.Nullable(Of Integer)
		''' <summary>
		''' p_BaseAnnex Name.
		''' </summary>
		''' <value>Type: String</value>
		''' <returns>String</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public  Overridable Property Name() As String
			Get
				Return _Name
			End Get
			
			Set(value As String)
				_Name = Value
			End Set
		End Property		

			
		''' <summary>
		''' Text column that its attribute lists as varchar with size 100. Update skips Nothing, and
		''' Insert stores it as NULL.
		''' </summary>
		Private _Name As String
		''' <summary>
		''' p_BaseAnnex ColTypeId.
		''' </summary>
		''' <value>Type: System.Nullable(Of Integer)</value>
		''' <returns>System.Nullable(Of Integer)</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ColTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ColTypeId", FkTableName:="p_ColType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public  Overridable Property ColTypeId() As System.Nullable(Of Integer)
			Get
				Return _ColTypeId
			End Get
			
			Set(value As System.Nullable(Of Integer))
				_ColTypeId = Value
			End Set
		End Property		

			
		''' <summary>
		''' Its attribute records a foreign key to ColTypeId in p_ColType. Update sends
		''' Integer.MinValue as NULL.
		''' </summary>
		Private _ColTypeId As System.Nullable(Of Integer)
		''' <summary>
		''' p_BaseAnnex SeqNo.
		''' </summary>
		''' <value>Type: System.Nullable(Of Integer)</value>
		''' <returns>System.Nullable(Of Integer)</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public  Overridable Property SeqNo() As System.Nullable(Of Integer)
			Get
				Return _SeqNo
			End Get
			
			Set(value As System.Nullable(Of Integer))
				_SeqNo = Value
			End Set
		End Property		

			
		''' <summary>
		''' Stored as int; the class checks no range, and Update treats Integer.MinValue as NULL,
		''' like the other integer columns.
		''' </summary>
		Private _SeqNo As System.Nullable(Of Integer)
		''' <summary>
		''' p_BaseAnnex AllowDesign.
		''' </summary>
		''' <value>Type: System.Nullable(Of Boolean)</value>
		''' <returns>System.Nullable(Of Boolean)</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="AllowDesign", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
		Public  Overridable Property AllowDesign() As System.Nullable(Of Boolean)
			Get
				Return _AllowDesign
			End Get
			
			Set(value As System.Nullable(Of Boolean))
				_AllowDesign = Value
			End Set
		End Property		

			
		''' <summary>
		''' Maps to a bit column. As a Nullable Boolean it has three states, and Update can write
		''' True or False but cannot clear it.
		''' </summary>
		Private _AllowDesign As System.Nullable(Of Boolean)
		''' <summary>
		''' p_BaseAnnex status.
		''' </summary>
		''' <value>Type: System.Nullable(Of Integer)</value>
		''' <returns>System.Nullable(Of Integer)</returns>
		''' <remarks></remarks>
		<AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public  Overridable Property status() As System.Nullable(Of Integer)
			Get
				Return _status
			End Get
			
			Set(value As System.Nullable(Of Integer))
				_status = Value
			End Set
		End Property		

			
		''' <summary>
		''' Stored as int with the same Integer.MinValue-to-NULL rule in Update; the class itself
		''' gives the numbers no meaning.
		''' </summary>
		Private _status As System.Nullable(Of Integer)

		#End Region
	End Class
	#End Region
End Namespace
