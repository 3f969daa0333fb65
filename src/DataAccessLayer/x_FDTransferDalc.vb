#Region "Namespace"
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Shared data-access methods for the x_FDTransfer table. Each operation's overloads all end in
	''' one full method that takes an optional transaction and an optional connection string name.
	''' </summary>
	Public Class x_FDTransferDalc

#Region "Insert Method"
		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>	
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer)
			' The key produced by the full overload lands in this local and is not passed back to
			' the caller.
			Dim FDTransferId As Integer=0
			Insert(x_fdtransfer, Nothing, String.Empty, FDTransferId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, connectionStringName As String)
			Dim FDTransferId As Integer=0
			Insert(x_fdtransfer, Nothing, connectionStringName, FDTransferId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, ByRef FDTransferId As Integer)
			Insert(x_fdtransfer, Nothing, String.Empty,FDTransferId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer,  connectionStringName As String, ByRef FDTransferId As Integer)
			Insert(x_fdtransfer, Nothing, connectionStringName,FDTransferId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, transaction As DbTransaction, ByRef FDTransferId As Integer)
			Insert(x_fdtransfer, transaction, String.Empty,FDTransferId )
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, transaction As DbTransaction, connectionStringName As String)
			Dim FDTransferId As Integer=0
			Insert(x_fdtransfer, transaction, connectionStringName, FDTransferId)
		End Sub


		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, transaction As DbTransaction)
			Dim FDTransferId As Integer=0
			Insert(x_fdtransfer, transaction, String.Empty,FDTransferId)
		End Sub

		''' <summary>
		''' Inserts a record into the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to insert</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Sub Insert(x_fdtransfer As x_FDTransfer, transaction As DbTransaction, connectionStringName As String, ByRef FDTransferId As Integer)
			Dim db As Database
			' An empty or null connection string name falls back to
			' ConfigManager.ConnectionStringName. Update, Delete and Retrieve follow the same
			' rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim value As Object

			Dim sqlInsert As New StringBuilder()
			sqlInsert.Append("insert into x_FDTransfer(")
			sqlInsert.Append(
			 "[CertificateNumber], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], " &
			 "[isPreMatured], [InterestRate]")
			sqlInsert.Append(") values( ")
			sqlInsert.AppendFormat("{0}", db.BuildParameterName("CertificateNumber"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("isPreMatured"))
			sqlInsert.AppendFormat(",{0}", db.BuildParameterName("InterestRate"))
			sqlInsert.Append(")")
			' SELECT SCOPE_IDENTITY() runs in the same batch as the insert, so ExecuteScalar
			' returns the identity value this statement generated in this scope, not one produced
			' by a trigger or another session. CInt turns the numeric result into the Integer key.
			sqlInsert.Append(" select scope_identity()")
			sqlCommand = db.GetSqlStringCommand(sqlInsert.ToString())

				' In Insert, a property that is Nothing is stored as NULL. So is
				' DateTime.MinValue. Unlike Update, any other MinValue here is sent as an ordinary value.
				If (x_fdtransfer.CertificateNumber.HasValue()) Then
					value = x_fdtransfer.CertificateNumber
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, value)
			
				If (x_fdtransfer.TransactionDate.HasValue() AndAlso x_fdtransfer.TransactionDate.Value <> DateTime.MinValue) Then
					value = x_fdtransfer.TransactionDate
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, value)
			
				If (x_fdtransfer.CreatedBy.HasValue()) Then
					value = x_fdtransfer.CreatedBy
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
			
				If (x_fdtransfer.CreatedOn.HasValue() AndAlso x_fdtransfer.CreatedOn.Value <> DateTime.MinValue) Then
					value = x_fdtransfer.CreatedOn
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
			
				If (x_fdtransfer.LastModifiedBy.HasValue()) Then
					value = x_fdtransfer.LastModifiedBy
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
			
				If (x_fdtransfer.LastModifiedOn.HasValue() AndAlso x_fdtransfer.LastModifiedOn.Value <> DateTime.MinValue) Then
					value = x_fdtransfer.LastModifiedOn
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
			
				If (x_fdtransfer.isPreMatured.HasValue()) Then
					value = x_fdtransfer.isPreMatured
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("isPreMatured"), DbType.Boolean, value)
			
				If (x_fdtransfer.InterestRate.HasValue()) Then
					value = x_fdtransfer.InterestRate
				Else
					value = DBNull.Value
				End If
				db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, value)
			

			Try
				If (transaction Is Nothing) Then
					' The new key is written to the ByRef FDTransferId. Overloads without that
					' argument pass a local whose value is then discarded.
					FDTransferId = CInt(db.ExecuteScalar(sqlCommand))
				Else
					FDTransferId = CInt(db.ExecuteScalar(sqlCommand, transaction))
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed here only when no transaction was passed. A caller's
				' transaction owns its connection, which must stay open for the commit or further
				' commands.
				If (transaction Is Nothing) Then
					If sqlCommand.Connection IsNot Nothing Then
						If sqlCommand.Connection.State = ConnectionState.Open Then
							sqlCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Sub

#End Region

#Region "Update Method"

		''' <summary>
		''' Updates a record in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>		
		Public Shared Function Update(x_fdtransfer As x_FDTransfer) As Integer
			Return Update(x_fdtransfer, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, transaction As DbTransaction) As Integer
			Return Update(x_fdtransfer, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Update(x_fdtransfer, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates records in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>		
		''' <param name="criteria">Criteria to use when updating the table</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, criteria As String) As Integer
			Return Update(x_fdtransfer, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates records in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>		
		''' <param name="connectionStringName">Name of the connection string</param>		
		''' <param name="criteria">Criteria to use when updating the table</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, criteria As String, connectionStringName As String) As Integer
			Return Update(x_fdtransfer, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates records in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>		
		''' <param name="transaction">The transaction to execute within</param>
		''' <param name="criteria">Criteria to use when updating the table</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, criteria As String, transaction As DbTransaction) As Integer
			Return Update(x_fdtransfer, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates records in the x_FDTransfer table.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to update</param>		
		''' <param name="connectionStringName">Name of the connection string</param>		
		''' <param name="transaction">The transaction to execute within</param>
		''' <param name="criteria">Criteria to use when updating the table</param>
		Public Shared Function Update(x_fdtransfer As x_FDTransfer, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim sqlCommand As DbCommand
			Dim sqlUpdate As New StringBuilder()
			
			If (x_fdtransfer.CertificateNumber.HasValue()) Then
			' A comma is written only before the second and later columns, so the list never
			' starts or ends with one.
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("CertificateNumber = {0}", db.BuildParameterName("CertificateNumber"))
			End If
			
			If (x_fdtransfer.TransactionDate.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
			End If
			
			If (x_fdtransfer.CreatedBy.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			
			If (x_fdtransfer.CreatedOn.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			
			If (x_fdtransfer.LastModifiedBy.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			
			If (x_fdtransfer.LastModifiedOn.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			
			If (x_fdtransfer.isPreMatured.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("isPreMatured = {0}", db.BuildParameterName("isPreMatured"))
			End If
			
			If (x_fdtransfer.InterestRate.HasValue()) Then
			If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
				sqlUpdate.Append(", ")
			End If	
				sqlUpdate.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
			End If			
			
			If sqlUpdate.Length = 0 Then
				Return 0
			End If

			' With no criteria, the statement targets the one row whose FDTransferId matches the
			' passed record. With criteria, the text is placed after WHERE as given, and the
			' record's FDTransferId is ignored. Every matching row then gets the same values, and
			' the return value is the number of rows affected.
			If String.IsNullOrEmpty(criteria) Then
				sqlUpdate.AppendFormat("  where  FDTransferId = {0}", db.BuildParameterName("FDTransferId"))
			Else
				sqlUpdate.AppendFormat(" where {0}", criteria)
			End If

			' The "update x_FDTransfer set " prefix is inserted at the front only after the SET
			' list is built. Each comma check above relies on the builder staying empty until the
			' first column is written.
			sqlUpdate.Insert(0, "update x_FDTransfer set ")

			sqlCommand = db.GetSqlStringCommand(sqlUpdate.ToString())
			
			' These parameter blocks must test exactly the same HasValue conditions as the SET
			' list above, so every placeholder in the text gets one parameter and there are no
			' extras. A property left as Nothing keeps its column unchanged. A property set to its
			' type's MinValue is written as NULL: for example, CreatedBy = Int32.MinValue gives
			' "CreatedBy = " plus the parameter, bound to DBNull.
			If (x_fdtransfer.CertificateNumber.HasValue()) Then
				If (x_fdtransfer.CertificateNumber = Int32.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, x_fdtransfer.CertificateNumber)
				End If
			End If

			If (x_fdtransfer.TransactionDate.HasValue()) Then
				If (x_fdtransfer.TransactionDate = DateTime.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_fdtransfer.TransactionDate)
				End If
			End If

			If (x_fdtransfer.CreatedBy.HasValue()) Then
				If (x_fdtransfer.CreatedBy = Int32.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_fdtransfer.CreatedBy)
				End If
			End If

			If (x_fdtransfer.CreatedOn.HasValue()) Then
				If (x_fdtransfer.CreatedOn = DateTime.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_fdtransfer.CreatedOn)
				End If
			End If

			If (x_fdtransfer.LastModifiedBy.HasValue()) Then
				If (x_fdtransfer.LastModifiedBy = Int32.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_fdtransfer.LastModifiedBy)
				End If
			End If

			If (x_fdtransfer.LastModifiedOn.HasValue()) Then
				If (x_fdtransfer.LastModifiedOn = DateTime.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_fdtransfer.LastModifiedOn)
				End If
			End If

			' isPreMatured has no MinValue sentinel, so this method can set it only to True or
			' False, never back to NULL.
			If (x_fdtransfer.isPreMatured.HasValue()) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("isPreMatured"), DbType.Boolean, x_fdtransfer.isPreMatured)
			End If

			If (x_fdtransfer.InterestRate.HasValue()) Then
				If (x_fdtransfer.InterestRate = Decimal.MinValue) Then
					db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, x_fdtransfer.InterestRate)
				End If
			End If


			' The key parameter is added only in the branch that put its placeholder into the
			' WHERE clause.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferId"), DbType.Int32, x_fdtransfer.FDTransferId)
			End If

			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(sqlCommand)
				Else
					Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If sqlCommand.Connection IsNot Nothing Then
						If sqlCommand.Connection.State = ConnectionState.Open Then
							sqlCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

#End Region

#Region "Delete Method"
		''' <summary>
		''' Deletes a record from the x_FDTransfer table by its primary key.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to delete</param>		
		Public Shared Function Delete(x_fdtransfer As x_FDTransfer) As Integer
			Return Delete(x_fdtransfer, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the x_FDTransfer table by its primary key.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to delete</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Delete(x_fdtransfer As x_FDTransfer, transaction As DbTransaction) As Integer
			Return Delete(x_fdtransfer, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes a record from the x_FDTransfer table by its primary key.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to delete</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Delete(x_fdtransfer As x_FDTransfer, transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(x_fdtransfer, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the x_FDTransfer table.
		''' </summary>
		''' <param name="criteria">Criteria to use when deleting records from the table</param>
		Public Shared Function Delete(criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the x_FDTransfer table.
		''' </summary>
		''' <param name="criteria">Criteria to use when deleting records from the table</param>
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the x_FDTransfer table.
		''' </summary>
		''' <param name="criteria">Criteria to use when deleting records from the table</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the x_FDTransfer table by primary key or by criteria.
		''' </summary>
		''' <param name="x_fdtransfer">x_FDTransfer to delete</param>
		''' <param name="criteria">Criteria to use when deleting records from the table</param>
		''' <param name="connectionStringName">Name of the connection string</param>
		''' <param name="transaction">The transaction to execute within</param>
		Public Shared Function Delete(x_fdtransfer As x_FDTransfer, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sqlCommand As DbCommand
			Dim sqlDelete As New StringBuilder()
			sqlDelete.AppendFormat("delete from x_FDTransfer")
			' With criteria, the text follows WHERE as given and every matching row is removed.
			' The return value is the number of rows deleted.
			If String.IsNullOrEmpty(criteria) Then
				sqlDelete.AppendFormat(" where FDTransferId =  {0}", db.BuildParameterName("FDTransferId"))
			Else
				sqlDelete.AppendFormat(" where {0}", criteria)
			End If

			sqlCommand = db.GetSqlStringCommand(sqlDelete.ToString())

			' When criteria is empty, the key comes from x_fdtransfer, so the record must not be
			' Nothing in that case. The criteria-only overloads pass Nothing and rely on criteria
			' being non-empty.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(sqlCommand, db.BuildParameterName("FDTransferId"), DbType.Int32, x_fdtransfer.FDTransferId)
			End If

			Try
				If (transaction Is Nothing) Then
					Return db.ExecuteNonQuery(sqlCommand)
				Else
					Return db.ExecuteNonQuery(sqlCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If (transaction Is Nothing) Then
					If sqlCommand.Connection IsNot Nothing Then
						If sqlCommand.Connection.State = ConnectionState.Open Then
							sqlCommand.Connection.Close()
						End If
					End If
				End If
			End Try
		End Function

#End Region

#Region "Retrieve Methods"
		''' <summary>
		''' Gets records from the x_FDTransfer table according to a WHERE clause
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_FDTransfer)
			Dim sqlCommand As String = "select * from x_FDTransfer"


			' criteria is appended after " where " exactly as given. An empty or null criteria
			' returns every row.
			If Not (String.IsNullOrEmpty(criteria)) Then
				sqlCommand += " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim rdr As IDataReader = Nothing
			Try
				' Without a transaction argument, ExecuteReader runs on a connection the Database
				' object opens for this call.
				rdr = db.ExecuteReader(CommandType.Text, sqlCommand)
				Return BuildList(rdr)
			Catch ex As Exception
				Throw ex
			Finally
				' The reader is closed in Finally so it is not left open when BuildList throws
				' partway through.
				If Not rdr Is Nothing Then
					If Not rdr.IsClosed Then
						rdr.Close()
					End If
				End If
			End Try
		End Function

		''' <summary>
		''' Gets all records from the x_FDTransfer table
		''' </summary>
		Public Shared Function Retrieve() As List(Of x_FDTransfer)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Gets records from the x_FDTransfer table according to a WHERE clause
		''' </summary>
		Public Shared Function Retrieve(criteria As String) As List(Of x_FDTransfer)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a single record from the x_FDTransfer table 
		''' </summary>		
		Public Shared Function RetrieveByKey(fdtransferid As Integer,  connectionStringName as String) As x_FDTransfer
			Dim objList As List(Of x_FDTransfer)
			' The key is formatted into the criteria text; an Integer can yield only digits and a
			' leading minus sign.
			objList= Retrieve(String.Format("FDTransferId = {0}", fdtransferid), connectionStringName)

			' No match returns Nothing. If several rows match, only the first is returned.
			If objList.Count = 0 Then Return Nothing
			Return objList(0)
		End Function

		''' <summary>
		''' Retrieves a single record from the x_FDTransfer table 
		''' </summary>		
		Public Shared Function RetrieveByKey(fdtransferid As Integer) As x_FDTransfer
			Return RetrieveByKey(fdtransferid, String.Empty)
		End Function
#End Region

		''' <summary>
		''' Builds a collection of x_FDTransfer objects
		''' </summary>
		''' <param name="dataReader">The datareader to build the collection from</param>
		''' <returns>List(Of x_FDTransfer)</returns>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of x_FDTransfer)
			Dim x_fdtransferList As New List(Of x_FDTransfer)

			' Columns are read by name, so the select * result must include every column listed
			' here. A NULL column leaves the property at its default instead of assigning a value.
			While dataReader.Read()
				Dim x_fdtransfer As New x_FDTransfer
				' FDTransferId is filled from the row here, so records returned by Retrieve can be
				' passed straight to the key-based Update and Delete.
				If Not IsDBNull(dataReader("FDTransferId")) Then x_fdtransfer.FDTransferId = CInt(dataReader("FDTransferId"))
				If Not IsDBNull(dataReader("CertificateNumber")) Then x_fdtransfer.CertificateNumber = CInt(dataReader("CertificateNumber"))
				If Not IsDBNull(dataReader("TransactionDate")) Then x_fdtransfer.TransactionDate = CDate(dataReader("TransactionDate"))
				If Not IsDBNull(dataReader("CreatedBy")) Then x_fdtransfer.CreatedBy = CInt(dataReader("CreatedBy"))
				If Not IsDBNull(dataReader("CreatedOn")) Then x_fdtransfer.CreatedOn = CDate(dataReader("CreatedOn"))
				If Not IsDBNull(dataReader("LastModifiedBy")) Then x_fdtransfer.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				If Not IsDBNull(dataReader("LastModifiedOn")) Then x_fdtransfer.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				If Not IsDBNull(dataReader("isPreMatured")) Then x_fdtransfer.isPreMatured = CBool(dataReader("isPreMatured"))
				If Not IsDBNull(dataReader("InterestRate")) Then x_fdtransfer.InterestRate = CDec(dataReader("InterestRate"))

				x_fdtransferList.Add(x_fdtransfer)
			End While

			Return x_fdtransferList
		End Function

		''' <summary>
		''' Builds a To List Of Objects from DataTable.
		''' </summary>
		''' <param name="dt">A Populated DataTable</param>
		''' <returns>List(Of x_FDTransfer)</returns>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_FDTransfer)

			' An empty table returns Nothing rather than an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then Return Nothing

			Dim x_fdtransferList As New List(Of x_FDTransfer)

			' This instance is created only to read the type; each row gets its own new object
			' below.
			Dim x_fdtransfer As New x_FDTransfer
			Dim x_fdtransferType As Type
			x_fdtransferType = x_fdtransfer.[GetType]()
			Dim props As PropertyInfo() = x_fdtransferType.GetProperties()

			For Each dr As DataRow In dt.Rows

				x_fdtransfer = New x_FDTransfer()

				For Each prop As PropertyInfo In props
					' Every public property of x_FDTransfer must have a column of the same name in
					' dt. Each non-null value must also be assignable to the property's type,
					' because it is set through reflection without conversion. DBNull becomes
					' Nothing.
					If dr(prop.name) Is DBNull.Value Then
						prop.SetValue(x_fdtransfer, Nothing, Nothing)
					Else
						prop.SetValue(x_fdtransfer, dr(prop.Name), Nothing)
					End If


				Next

				x_fdtransferList.Add(x_fdtransfer)
			Next

			x_fdtransfer = Nothing
			props = Nothing

			Return x_fdtransferList

		End Function

		''' <summary>
		''' Builds a Data Table from  List Of x_FDTransfer Objects.
		''' </summary>
		''' <param name="x_fdtransferList">A Populated List(Of x_FDTransfer)</param>
		''' <returns>DataTable</returns>
		Public Shared Function ToDataTable(x_fdtransferList As List(Of x_FDTransfer)) As DataTable

			' An empty list returns Nothing instead of an empty table. The list itself must not be
			' Nothing.
			If x_fdtransferList.Count = 0 Then Return Nothing

			Dim x_fdtransferType As Type
			Dim dt As DataTable
			Dim props As PropertyInfo()
			Dim dr As DataRow

			' Columns come from the first item's runtime type, one per public property, in the
			' order GetProperties returns them.
			x_fdtransferType = x_fdtransferList(0).GetType()
			props = x_fdtransferType.GetProperties()
			dt = New DataTable()
			Dim i As Integer = 0

			While i < props.Length
				Dim prop As PropertyInfo = props(i)
				If prop.PropertyType.IsGenericType() Then
					' DataColumn does not accept Nullable(Of T), so the inner type is recovered
					' from the type name. For example, "System.Nullable`1[System.Int32]" becomes
					' "[System.Int32]" after Substring, then "System.Int32" once the brackets are
					' removed. Type.GetType is called with throwOnError False and ignoreCase True.
					dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If
				i += 1
			End While

			i = 0
			While i < x_fdtransferList.Count
				Dim x_fdtransfer As x_FDTransfer = x_fdtransferList(i)
				dr = dt.NewRow()

				For Each prop As PropertyInfo In props
					' Nothing, including a Nullable with no value, is stored as DBNull.
					If prop.GetValue(x_fdtransfer, Nothing) Is Nothing Then
						dr(prop.Name) = DBNull.Value
					Else
						dr(prop.Name) = prop.GetValue(x_fdtransfer, Nothing)
					End If
				Next

				dt.Rows.Add(dr)
				i += 1
			End While

			dr = Nothing
			props = Nothing

			Return dt

		End Function
	End Class
End Namespace
