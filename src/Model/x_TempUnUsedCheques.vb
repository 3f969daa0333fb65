Imports Pelravia.Practices.Ef.Entity

Namespace Model
	''' <summary>
	''' Plain entity for one row of the table, holding two nullable integers. Each property carries
	''' column metadata for an int column of size 4 and precision 10.
	''' </summary>
	Public Class x_TempUnUsedCheques
		Public Sub New()
		End Sub
		''' <summary>
		''' Sets both fields directly, and either argument may be Nothing to represent a database
		''' NULL.
		''' </summary>
		Public Sub New(chequebookid As System.Nullable(Of Integer), chequenumber As System.Nullable(Of Integer))
			Me._ChequeBookId = chequebookid
			Me._ChequeNumber = chequenumber
		End Sub

		''' <summary>
		''' Nullable so that a NULL read from the database, which BuildList leaves unset, stays
		''' distinguishable from zero.
		''' </summary>
		Private _ChequeBookId As System.Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChequeBookId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property ChequeBookId() As System.Nullable(Of Integer)
			Get
				Return _ChequeBookId
			End Get
			Set(value As System.Nullable(Of Integer))
				_ChequeBookId = value
			End Set
		End Property

		Private _ChequeNumber As System.Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChequeNumber", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
		Public Overridable Property ChequeNumber() As System.Nullable(Of Integer)
			Get
				Return _ChequeNumber
			End Get
			Set(value As System.Nullable(Of Integer))
				_ChequeNumber = value
			End Set
		End Property

	End Class

End Namespace
