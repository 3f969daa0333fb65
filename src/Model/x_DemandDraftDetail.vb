' Holds one row of a demand-draft detail table as a plain object. Each column is a Nullable
' private field exposed through an Overridable property. Each property carries an
' AdDbColumnInfoAttribute that gives the column's name, key role and SQL type. The attributes are
' metadata only, and nothing in this class reads them. An object is either created empty and
' filled through the setters, or filled in one step by the eight-argument constructor.
Imports System.Data.SqlClient
Imports System
Imports System.Data


Namespace Model
''' <summary>
''' This object represents the properties and methods of a x_DemandDraftDetails object in the database and entity is to be marked as MustInherit(Abstract) if it is inherited to another class
''' </summary>
Public Class x_DemandDraftDetail

	#Region "Constructors"

		''' <summary>
		''' Leaves every field as Nothing, so each property reports HasValue = False until it is
		''' assigned.
		''' </summary>
		Public Sub New()

	End Sub

		''' <summary>
		''' Arguments follow the same order as the properties below. Every parameter is Nullable, so
		''' Nothing may be passed for any column, including the primary key.
		''' </summary>
		Public Sub New( ByVal demanddraftdetailid As System.Nullable(Of Int32) ,  _
		 ByVal demanddraftid As System.Nullable(Of Int32) ,  _
		 ByVal transactionid As System.Nullable(Of Int32) ,  _
		 ByVal ledgerid As System.Nullable(Of Int32) ,  _
		 ByVal createdby As System.Nullable(Of Int32) ,  _
		 ByVal createdon As System.Nullable(Of DateTime) ,  _
		 ByVal lastmodifiedby As System.Nullable(Of Int32) ,  _
		 ByVal lastmodifiedon As System.Nullable(Of DateTime)  _
			 )

			' Assigns the backing fields directly rather than through the properties, so a derived
			' class that overrides a setter does not see these values pass through its override.
			_DemandDraftDetailId = demanddraftdetailid

			_DemandDraftId = demanddraftid

			_TransactionId = transactionid

			_LedgerId = ledgerid

			_CreatedBy = createdby

			_CreatedOn = createdon

			_LastModifiedBy = lastmodifiedby

			_LastModifiedOn = lastmodifiedon

		End Sub

	#End Region

		#Region "Variables and Properties"

				Private _DemandDraftDetailId As System.Nullable(Of Int32)
				''' <summary>
				''' Marked as the identity primary key and as read-only, yet the setter still
				''' accepts any value. The read-only flag is only a description that this class does
				''' not enforce.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="DemandDraftDetailId", ColumnOrdinal:=0, IsPrimaryKey:=True,  IsIdentity:=True, _
				IsAutoIncrement:=True,  DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), IsReadOnly:=True, ColumnDescription:="")> 		_
				 Public Overridable Property DemandDraftDetailId() As  System.Nullable(Of Int32) 
			Get
					Return _DemandDraftDetailId
			End Get
			Set
				_DemandDraftDetailId = value
			End Set
		End Property

				Private _DemandDraftId As System.Nullable(Of Int32)
				''' <summary>
				''' Foreign key to the DemandDraftId column of x_DemandDraft. Unlike the LedgerId
				''' attribute, this one does not set AllowDbNull:=True, though the .NET type can
				''' still hold Nothing.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="DemandDraftId", ColumnOrdinal:=0, FkColumnName:="DemandDraftId", FkTableName:="x_DemandDraft", IsForeignKey:=True, _
				 DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),  ColumnDescription:="")> 		_
				 Public Overridable Property DemandDraftId() As  System.Nullable(Of Int32) 
			Get
					Return _DemandDraftId
			End Get
			Set
				_DemandDraftId = value
			End Set
		End Property

				Private _TransactionId As System.Nullable(Of Int32)
				''' <summary>
				''' Plain integer column with no key flags. As with DemandDraftId, the attribute
				''' does not set AllowDbNull.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="TransactionId", ColumnOrdinal:=0,  _
				 DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),  ColumnDescription:="")> 		_
				 Public Overridable Property TransactionId() As  System.Nullable(Of Int32) 
			Get
					Return _TransactionId
			End Get
			Set
				_TransactionId = value
			End Set
		End Property

				Private _LedgerId As System.Nullable(Of Int32)
				''' <summary>
				''' Foreign key into x_Ledger whose attribute explicitly allows database nulls, so a
				''' value of Nothing here is consistent with the column's description.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="LedgerId", ColumnOrdinal:=0, FkColumnName:="LedgerId", FkTableName:="x_Ledger", IsForeignKey:=True, AllowDbNull:=True,  _
				 DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),  ColumnDescription:="")> 		_
				 Public Overridable Property LedgerId() As  System.Nullable(Of Int32) 
			Get
					Return _LedgerId
			End Get
			Set
				_LedgerId = value
			End Set
		End Property

				Private _CreatedBy As System.Nullable(Of Int32)
				''' <summary>
				''' First of four audit columns, all of which allow nulls. No code in this class
				''' fills them, so the caller sets who created the row and when.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="CreatedBy", ColumnOrdinal:=0, AllowDbNull:=True,  _
				 DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),  ColumnDescription:="")> 		_
				 Public Overridable Property CreatedBy() As  System.Nullable(Of Int32) 
			Get
					Return _CreatedBy
			End Get
			Set
				_CreatedBy = value
			End Set
		End Property

				Private _CreatedOn As System.Nullable(Of DateTime)
				''' <summary>
				''' Size 8, precision 23 and scale 3 describe the SQL Server datetime type, and the
				''' provider type is SqlDateTime, so a DateTime outside SqlDateTime's range cannot
				''' be stored in this column.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="CreatedOn", ColumnOrdinal:=0, AllowDbNull:=True,  _
				 DataType:=GetType([DateTime]), DbType:= DbType.DateTime, CoreDbType:="datetime", ColumnSize:=8,  NumericPrecision:=23, _
				NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),  ColumnDescription:="")> 		_
				 Public Overridable Property CreatedOn() As  System.Nullable(Of DateTime) 
			Get
					Return _CreatedOn
			End Get
			Set
				_CreatedOn = value
			End Set
		End Property

				Private _LastModifiedBy As System.Nullable(Of Int32)
				''' <summary>
				''' Pairs with LastModifiedOn, in the same way that CreatedBy pairs with CreatedOn.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="LastModifiedBy", ColumnOrdinal:=0, AllowDbNull:=True,  _
				 DataType:=GetType(Int32), DbType:= DbType.Int32, CoreDbType:="int", ColumnSize:=4,  NumericPrecision:=10, _
				NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),  ColumnDescription:="")> 		_
				 Public Overridable Property LastModifiedBy() As  System.Nullable(Of Int32) 
			Get
					Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = value
			End Set
		End Property

				Private _LastModifiedOn As System.Nullable(Of DateTime)
				''' <summary>
				''' Uses the same datetime metadata as CreatedOn. Nothing in this class updates it
				''' when another property changes.
				''' </summary>
				< AdDbColumnInfoAttribute(ColumnName:="LastModifiedOn", ColumnOrdinal:=0, AllowDbNull:=True,  _
				 DataType:=GetType([DateTime]), DbType:= DbType.DateTime, CoreDbType:="datetime", ColumnSize:=8,  NumericPrecision:=23, _
				NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),  ColumnDescription:="")> 		_
				 Public Overridable Property LastModifiedOn() As  System.Nullable(Of DateTime) 
			Get
					Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = value
			End Set
		End Property

	#End Region

End Class
End Namespace
