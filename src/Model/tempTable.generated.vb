Imports System

Namespace Model

''' <summary>
''' tempTable entity
''' </summary>
Public Class tempTable

#Region " Generated code "
	
	#Region " Constructors "
	
		''' <summary>
		''' Used by the data access class before it sets VarValue from each row.
		''' </summary>
		Public Sub New()
		End Sub
			
		''' <summary>
		''' Sets the backing field directly, bypassing the Overridable setter.
		''' </summary>
		Public Sub New ( _
				ByVal varvalue As String)
			_VarValue = varvalue
		End Sub
		
	#End Region
	
	#Region " Public Properties "
	
		''' <summary>
		''' Self explanatory
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		ColumnDescription:="", _
		ColumnName:="VarValue", _
		ColumnOrdinal:=0, _
		ColumnSize:=200, _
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
		Public Overridable Property VarValue() As String
			Get
				Return _VarValue
			End Get
			Set(ByVal Value As String)
				_VarValue = Value
			End Set
		End Property
		''' <summary>
		''' Nothing maps to NULL in the database. The attribute's size of 200 is not enforced by the
		''' class itself.
		''' </summary>
		Private _VarValue As String

	#End Region
	
#End Region	
		
End Class
End Namespace
