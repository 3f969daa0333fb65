Imports System

Namespace Model

''' <summary>
''' tempHead entity
''' </summary>
Public Class tempHead

#Region " Generated code "
	
	#Region " Constructors "
	
		''' <summary>
		''' Parameterless constructor used by the data access class, which then sets the properties
		''' one at a time from each row.
		''' </summary>
		Public Sub New()
		End Sub
			
		''' <summary>
		''' Assigns the backing fields directly, so an override of the Overridable setters is not
		''' called here.
		''' </summary>
		Public Sub New ( _
				ByVal accountheadid As Nullable(Of Int32), _
				ByVal parentaccountheadid As Nullable(Of Int32), _
				ByVal headname As String)
			_AccountHeadId = accountheadid
			_ParentAccountHeadId = parentaccountheadid
			_HeadName = headname
		End Sub
		
	#End Region
	
	#Region " Public Properties "
	
		''' <summary>
		''' Self explanatory
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="AccountHeadId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As Nullable(Of Int32)
			Get
				Return _AccountHeadId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_AccountHeadId = Value
			End Set
		End Property
		''' <summary>
		''' When this holds no value, Insert sends NULL and ToDataTable writes DBNull.
		''' </summary>
		Private _AccountHeadId As Nullable(Of Int32)

		''' <summary>
		''' Self explanatory
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		ColumnDescription:="", _
		ColumnName:="ParentAccountHeadId", _
		ColumnOrdinal:=0, _
		ColumnSize:=4, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(Int32), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=10, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		CoreDbType:="int")> _
		Public Overridable Property ParentAccountHeadId() As Nullable(Of Int32)
			Get
				Return _ParentAccountHeadId
			End Get
			Set(ByVal Value As Nullable(Of Int32))
				_ParentAccountHeadId = Value
			End Set
		End Property
		''' <summary>
		''' Nullable in the same way as AccountHeadId; the class enforces no relation between the
		''' two values.
		''' </summary>
		Private _ParentAccountHeadId As Nullable(Of Int32)

		''' <summary>
		''' Self explanatory
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		ColumnDescription:="", _
		ColumnName:="HeadName", _
		ColumnOrdinal:=0, _
		ColumnSize:=60, _
		IsUnique:=False, _
		IsKey:=False, _
		AllowDbNull:=True, _
		IsIdentity:=False, _
		IsAutoIncrement:=False, _
		DataTypeName:=Nothing, _
		DataType:=GetType(String), _
		IsPrimaryKey:=False, _
		HasDefaultValue:=False, _
		DefaultValue:=Nothing, _
		IsReadOnly:=False, _
		IsForeignKey:=False, _
		FkColumnName:=Nothing, _
		FkTableName:=Nothing, _
		NumericPrecision:=255, _
		NumericScale:=255, _
		ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		CoreDbType:="varchar")> _
		Public Overridable Property HeadName() As String
			Get
				Return _HeadName
			End Get
			Set(ByVal Value As String)
				_HeadName = Value
			End Set
		End Property
		''' <summary>
		''' The column attribute gives a size of 60, but nothing in the class limits the length.
		''' Nothing is stored as NULL.
		''' </summary>
		Private _HeadName As String

	#End Region
	
#End Region	
		
End Class
End Namespace
