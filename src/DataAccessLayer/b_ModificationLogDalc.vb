#Region "Namespaces."

#Region "System Namespaces."
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection
#End Region

#Region "Pelravia Namespaces."
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

#Region "Microsoft Namespaces."
Imports Microsoft.Practices
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
#End Region

#End Region

Namespace DataAccessLayer

	#Region "b_ModificationLogDalc Class."

	''' <summary>
	''' Represents the datalayer for b_ModificationLog table.
	''' </summary>
	Public Class b_ModificationLogDalc

		#Region "Insert Method."

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that contains 'b_ModificationLog' details.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog)
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlog, Nothing, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that contains 'b_ModificationLog' details.</param>
		''' <param name="connectionStringName">Database Connection String Name.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal connectionStringName As String)
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlog, Nothing, connectionStringName, ModificationLogId)
		End Sub

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains 'b_ModificationLog' details.</param>
		''' <param name="ModificationLogId">A <see cref="System.Int32"/> that holds the auto-generated value.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByRef ModificationLogId As Integer)
			Insert(b_modificationlog, Nothing, String.Empty, ModificationLogId)
		End Sub

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains 'b_ModificationLog' details.</param>
		''' <param name="connectionStringName">Database Connection String Name.</param>
		''' <param name="ModificationLogId">A <see cref="System.Int32"/> that holds the auto-generated value.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal connectionStringName As String, ByRef ModificationLogId As Integer)
			Insert(b_modificationlog, Nothing, connectionStringName, ModificationLogId)
		End Sub

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains 'b_ModificationLog' details.</param>
		''' <param name="ModificationLogId">A <see cref="System.Int32"/> that holds the auto-generated value.</param>
		''' <param name="transaction">A <see cref="DbTransaction"/> object that provides transaction management.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction, ByRef ModificationLogId As Integer)
			Insert(b_modificationlog, transaction, String.Empty, ModificationLogId)
		End Sub


		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains 'b_ModificationLog' details.</param>
		''' <param name="transaction">A <see cref="DbTransaction"/> object that provides transaction management.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlog, transaction, connectionStringName, ModificationLogId)
		End Sub

		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains 'b_ModificationLog' details.</param>
		''' <param name="transaction">A <see cref="DbTransaction"/> object that provides transaction management.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction)
			Dim ModificationLogId As Integer = 0
			Insert(b_modificationlog, transaction, String.Empty, ModificationLogId)
		End Sub


		''' <summary>
		''' This method inserts record in b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that contains 'b_ModificationLog' details.</param>
		''' <param name="transaction">A <see cref="DbTransaction"/> object that provides transaction management.</param>
		''' <param name="connectionStringName">Database Connection String Name.</param>
		''' <param name="ModificationLogId">A <see cref="System.Int32"/> that holds the auto-generated value.</param>
		Public Shared Sub Insert(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ModificationLogId As Integer)

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim updatedbParmeter As Object

			Dim strSql As New StringBuilder()

			strSql.Append("insert into b_ModificationLog(")

			strSql.Append("[AccountId], [TableName], [ColumnName], [OldValue], [NewValue], [EnteredBy], [PassedBy], [AcceptRejectFlag], [TransactionDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			strSql.Append(") values( ")

			strSql.Append(String.Format("{0}", db.BuildParameterName("AccountId")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("TableName")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("ColumnName")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("OldValue")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("NewValue")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("EnteredBy")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("PassedBy")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("AcceptRejectFlag")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("TransactionDate")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("CreatedBy")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("CreatedOn")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("LastModifiedBy")))
			strSql.Append(String.Format(",{0}", db.BuildParameterName("LastModifiedOn")))
			strSql.Append(")")
			strSql.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(strSql.ToString())

			If b_modificationlog.AccountId IsNot Nothing Then
				updatedbParmeter = b_modificationlog.AccountId
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, updatedbParmeter)

			If b_modificationlog.TableName IsNot Nothing Then
				updatedbParmeter = b_modificationlog.TableName
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, updatedbParmeter)

			If b_modificationlog.ColumnName IsNot Nothing Then
				updatedbParmeter = b_modificationlog.ColumnName
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, updatedbParmeter)

			If b_modificationlog.OldValue IsNot Nothing Then
				updatedbParmeter = b_modificationlog.OldValue
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, updatedbParmeter)

			If b_modificationlog.NewValue IsNot Nothing Then
				updatedbParmeter = b_modificationlog.NewValue
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("NewValue"), DbType.String, updatedbParmeter)

			If b_modificationlog.EnteredBy IsNot Nothing Then
				updatedbParmeter = b_modificationlog.EnteredBy
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, updatedbParmeter)

			If b_modificationlog.PassedBy IsNot Nothing Then
				updatedbParmeter = b_modificationlog.PassedBy
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, updatedbParmeter)

			If b_modificationlog.AcceptRejectFlag IsNot Nothing Then
				updatedbParmeter = b_modificationlog.AcceptRejectFlag
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AcceptRejectFlag"), DbType.Boolean, updatedbParmeter)

			If b_modificationlog.TransactionDate IsNot Nothing AndAlso b_modificationlog.TransactionDate.Value <> DateTime.MinValue Then
				updatedbParmeter = b_modificationlog.TransactionDate
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, updatedbParmeter)

			If b_modificationlog.CreatedBy IsNot Nothing Then
				updatedbParmeter = b_modificationlog.CreatedBy
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, updatedbParmeter)

			If b_modificationlog.CreatedOn IsNot Nothing AndAlso b_modificationlog.CreatedOn.Value <> DateTime.MinValue Then
				updatedbParmeter = b_modificationlog.CreatedOn
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, updatedbParmeter)

			If b_modificationlog.LastModifiedBy IsNot Nothing Then
				updatedbParmeter = b_modificationlog.LastModifiedBy
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, updatedbParmeter)

			If b_modificationlog.LastModifiedOn IsNot Nothing AndAlso b_modificationlog.LastModifiedOn.Value <> DateTime.MinValue Then
				updatedbParmeter = b_modificationlog.LastModifiedOn
			Else
				updatedbParmeter = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, updatedbParmeter)


			Try
				If transaction Is Nothing Then
					ModificationLogId = CType(db.ExecuteScalar(dbCommand), Integer)
				Else
					ModificationLogId = CType(db.ExecuteScalar(dbCommand,transaction), Integer)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub

		#End Region

		#Region "Update Methods."

		''' <summary>
		''' This method updates a record in the b_ModificationLog table..
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog) As Int32
			Dim result As Integer= Update(b_modificationlog, Nothing, Nothing, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table..
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		''' <param name='transaction'>A transaction object.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer= Update(b_modificationlog, Nothing, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim result As Integer= Update(b_modificationlog, Nothing, transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		''' <param name="criteria">A <see cref="System.String"/> object having the search criteria.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal criteria As String) As Integer
			Dim result As Integer= Update(b_modificationlog, criteria, Nothing, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		''' <param name="criteria">A <see cref="System.String"/> object having the search criteria.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Dim result As Integer= Update(b_modificationlog, criteria, Nothing, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		''' <param name="criteria">A <see cref="System.String"/> object having the search criteria.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer= Update(b_modificationlog, criteria, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method updates a record in the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model Class that holds record to be updated in the b_ModificationLog table.</param>
		''' <param name="criteria">A <see cref="System.String"/> object having the search criteria.</param>
		Public Shared Function Update(ByVal b_modificationlog As b_ModificationLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim strUpdate As New StringBuilder()

			If b_modificationlog.AccountId IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If

			If b_modificationlog.TableName IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("TableName = {0}", db.BuildParameterName("TableName"))
			End If

			If b_modificationlog.ColumnName IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("ColumnName = {0}", db.BuildParameterName("ColumnName"))
			End If

			If b_modificationlog.OldValue IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("OldValue = {0}", db.BuildParameterName("OldValue"))
			End If

			If b_modificationlog.NewValue IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("NewValue = {0}", db.BuildParameterName("NewValue"))
			End If

			If b_modificationlog.EnteredBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
			End If

			If b_modificationlog.PassedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If

			If b_modificationlog.AcceptRejectFlag IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("AcceptRejectFlag = {0}", db.BuildParameterName("AcceptRejectFlag"))
			End If

			If b_modificationlog.TransactionDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
			End If

			If b_modificationlog.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If

			If b_modificationlog.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If

			If b_modificationlog.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If

			If b_modificationlog.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
					strUpdate.Append(", ")
				End If
				strUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If strUpdate.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				strUpdate.AppendFormat("  where  ModificationLogId = {0}", db.BuildParameterName("ModificationLogId"))
			Else
				strUpdate.AppendFormat(" where {0}", criteria)
			End If

			strUpdate.Insert(0, "update b_ModificationLog set ")

			dbCommand = db.GetSqlStringCommand(strUpdate.ToString())

			If b_modificationlog.AccountId IsNot Nothing Then
				If b_modificationlog.AccountId = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, b_modificationlog.AccountId)
				End If
			End If

			If b_modificationlog.TableName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TableName"), DbType.String, b_modificationlog.TableName)
			End If

			If b_modificationlog.ColumnName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ColumnName"), DbType.String, b_modificationlog.ColumnName)
			End If

			If b_modificationlog.OldValue IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OldValue"), DbType.String, b_modificationlog.OldValue)
			End If

			If b_modificationlog.NewValue IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NewValue"), DbType.String, b_modificationlog.NewValue)
			End If

			If b_modificationlog.EnteredBy IsNot Nothing Then
				If b_modificationlog.EnteredBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, b_modificationlog.EnteredBy)
				End If
			End If

			If b_modificationlog.PassedBy IsNot Nothing Then
				If b_modificationlog.PassedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, b_modificationlog.PassedBy)
				End If
			End If

			If b_modificationlog.AcceptRejectFlag IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AcceptRejectFlag"), DbType.Boolean, b_modificationlog.AcceptRejectFlag)
			End If

			If b_modificationlog.TransactionDate IsNot Nothing Then
				If b_modificationlog.TransactionDate = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, b_modificationlog.TransactionDate)
				End If
			End If

			If b_modificationlog.CreatedBy IsNot Nothing Then
				If b_modificationlog.CreatedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_modificationlog.CreatedBy)
				End If
			End If

			If b_modificationlog.CreatedOn IsNot Nothing Then
				If b_modificationlog.CreatedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_modificationlog.CreatedOn)
				End If
			End If

			If b_modificationlog.LastModifiedBy IsNot Nothing Then
				If b_modificationlog.LastModifiedBy = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_modificationlog.LastModifiedBy)
				End If
			End If

			If b_modificationlog.LastModifiedOn IsNot Nothing Then
				If b_modificationlog.LastModifiedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_modificationlog.LastModifiedOn)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ModificationLogId"), DbType.Int32, b_modificationlog.ModificationLogId)
			End If

			'executing the sqlstring
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommand)
				Else
					Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					 dbCommand.Connection.Close()
				End If
			End Try

		End Function

		#End Region

		#Region "Delete Methods."

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains search criteria.</param>
		Public Shared Function Delete(ByVal b_modificationlog As b_ModificationLog) As Int32
			Dim result As Integer= Delete(b_modificationlog, Nothing, Nothing, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A model class that contains search conditions.</param>
		''' <param name='transaction'>A 'Transaction' object.</param>
		Public Shared Function Delete(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer= Delete(b_modificationlog, Nothing, transaction, String.Empty)
			Return result
		End Function


		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains search conditions.</param>
		''' <param name='transaction'>A 'Transaction' object.</param>
		''' <param name="connectionStringName">The connectiong string name of the database.</param>
		Public Shared Function Delete(ByVal b_modificationlog As b_ModificationLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim result As Integer= Delete(b_modificationlog, Nothing, transaction, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="criteria">The criteria string.</param>
		Public Shared Function Delete(ByVal criteria As String) As Int32
			Dim result As Integer= Delete(Nothing, criteria, Nothing, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="criteria">The criteria string.</param>
		''' <param name="connectionStringName">The connectiong string name of the database.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Dim result As Integer= Delete(Nothing, criteria, Nothing, connectionStringName)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="criteria">The criteria string.</param>
		''' <param name='transaction'>A 'Transaction' object.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Dim result As Integer= Delete(Nothing, criteria, transaction, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This method deletes a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="b_modificationlog">A Model class that contains search criteria.</param>
		''' <param name="criteria">The criteria string.</param>
		 Public Shared Function Delete(ByVal b_modificationlog As b_ModificationLog, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) _
			As Int32

			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand

			Dim strDelete As New StringBuilder()
			strDelete.AppendFormat("delete from b_ModificationLog")

			If String.IsNullOrEmpty(criteria) Then
			  strDelete.AppendFormat(" where ModificationLogId =  {0}", db.BuildParameterName("ModificationLogId"))
			 Else
			 strDelete.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(strDelete.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ModificationLogId"), DbType.Int32, b_modificationlog.ModificationLogId)
			End If

			'executing the SQL String query.
			Try
				If transaction Is Nothing Then
					 Return db.ExecuteNonQuery(dbCommand)
				Else
					 Return db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				 If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					  dbCommand.Connection.Close()
				 End If
			End Try

		End Function

		#End Region

		#Region "Select Methods."

		''' <summary>
		'''This method selects records from the b_ModificationLog table..
		''' </summary>
		''' <param name="criteria">The criteria string.</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ModificationLog)

			Dim strSQL As String = "select * from b_ModificationLog"
			If Not String.IsNullOrEmpty(criteria) Then
				strSQL += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing

			Try
				dataReader = db.ExecuteReader(System.Data.CommandType.Text, strSQL)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If (dataReader IsNot Nothing) AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try

		End Function

		''' <summary>
		'''This method selects records from the b_ModificationLog table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of b_ModificationLog)
			Dim result As List(Of b_ModificationLog)=Retrieve(String.Empty, String.Empty)
			Return result
		 End Function

		''' <summary>
		'''This method selects records from the b_ModificationLog table.
		''' </summary>
		''' <param name="criteria">The criteria string.</param>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ModificationLog)
			Dim result As List(Of b_ModificationLog)=Retrieve(criteria, String.Empty)
			Return result
		End Function
		''' <summary>
		'''This method selects a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="modificationlogid">modificationlogid of b_ModificationLog.</param>
		''' <param name="connectionStringName">Database Connection String Name.</param>
		Public Shared Function RetrieveByKey(ByVal modificationlogid As Integer, ByVal connectionStringName As String) As b_ModificationLog
			Dim b_modificationlogList As List(Of b_ModificationLog) = Retrieve(String.Format("ModificationLogId = {0}", modificationlogid), connectionStringName)
			If b_modificationlogList.Count = 0 Then
				Return Nothing
			End If
			Return b_modificationlogList(0)
		End Function
		''' <summary>
		'''This method selects a record from the b_ModificationLog table.
		''' </summary>
		''' <param name="modificationlogid">modificationlogid of b_ModificationLog.</param>
		Public Shared Function RetrieveByKey(ByVal modificationlogid As Integer) As b_ModificationLog
			Dim result As b_ModificationLog=RetrieveByKey(modificationlogid, String.Empty)
			Return result
		End Function

		''' <summary>
		''' This private method builds the b_modificationlogList.
		''' </summary>
		''' <param name="dataReader">A <see cref="IDataReader"/> object having records from the b_ModificationLog table.</param>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_ModificationLog)

			Dim b_modificationlogList As New List(Of b_ModificationLog)
			Dim b_modificationlog As b_ModificationLog

			While dataReader.Read()
			b_modificationlog = New b_ModificationLog()

			   If Not IsDBNull(dataReader("ModificationLogId")) Then
					b_modificationlog.ModificationLogId = CInt(dataReader("ModificationLogId"))
			   End If

			   If Not IsDBNull(dataReader("AccountId")) Then
					b_modificationlog.AccountId = CInt(dataReader("AccountId"))
			   End If

			   If Not IsDBNull(dataReader("TableName")) Then
					b_modificationlog.TableName = CStr(dataReader("TableName"))
			   End If

			   If Not IsDBNull(dataReader("ColumnName")) Then
					b_modificationlog.ColumnName = CStr(dataReader("ColumnName"))
			   End If

			   If Not IsDBNull(dataReader("OldValue")) Then
					b_modificationlog.OldValue = CStr(dataReader("OldValue"))
			   End If

			   If Not IsDBNull(dataReader("NewValue")) Then
					b_modificationlog.NewValue = CStr(dataReader("NewValue"))
			   End If

			   If Not IsDBNull(dataReader("EnteredBy")) Then
					b_modificationlog.EnteredBy = CInt(dataReader("EnteredBy"))
			   End If

			   If Not IsDBNull(dataReader("PassedBy")) Then
					b_modificationlog.PassedBy = CInt(dataReader("PassedBy"))
			   End If

			   If Not IsDBNull(dataReader("AcceptRejectFlag")) Then
					b_modificationlog.AcceptRejectFlag = CBool(dataReader("AcceptRejectFlag"))
			   End If

			   If Not IsDBNull(dataReader("TransactionDate")) Then
					b_modificationlog.TransactionDate = CDate(dataReader("TransactionDate"))
			   End If

			   If Not IsDBNull(dataReader("CreatedBy")) Then
					b_modificationlog.CreatedBy = CInt(dataReader("CreatedBy"))
			   End If

			   If Not IsDBNull(dataReader("CreatedOn")) Then
					b_modificationlog.CreatedOn = CDate(dataReader("CreatedOn"))
			   End If

			   If Not IsDBNull(dataReader("LastModifiedBy")) Then
					b_modificationlog.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
			   End If

			   If Not IsDBNull(dataReader("LastModifiedOn")) Then
					b_modificationlog.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
			   End If

			 b_modificationlogList.Add(b_modificationlog)
			End While

			BuildList = b_modificationlogList
		End Function
		#End Region

		#Region "Custom Methods"

		''' <summary>
		''' This method builds the list of objects of datatable.
		''' </summary>
		''' <param name="dt">Datatable</param>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ModificationLog)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim b_modificationlogList As New List(Of b_ModificationLog)
			Dim b_modificationlog As New b_ModificationLog
			Dim properties() As PropertyInfo = b_modificationlog.GetType().GetProperties()
			Dim dr As DataRow
			For int_i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(int_i)
				b_modificationlog = New b_ModificationLog

				For Each myProperty As PropertyInfo In properties
					If dr(myProperty.Name) Is DBNull.Value Then
						myProperty.SetValue(b_modificationlog, Nothing, Nothing)
					Else
						myProperty.SetValue(b_modificationlog, dr(myProperty.Name), Nothing)
					End If

				Next
				b_modificationlogList.Add(b_modificationlog)

			Next
			b_modificationlog = Nothing
			properties = Nothing
			Return b_modificationlogList
		End Function

		''' <summary>
		''' This method builds the datatable from list of objects.
		''' </summary>
		Public Shared Function ToDataTable(ByVal b_modificationlogList As List(Of b_ModificationLog)) As DataTable
			If b_modificationlogList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As PropertyInfo = b_modificationlogList.Item(0).GetType.GetProperties
			Dim dt As New DataTable()
			For Each myProperty As PropertyInfo In properties
				If (myProperty.PropertyType.IsGenericType) Then
					dt.Columns.Add(New DataColumn(myProperty.Name, Type.[GetType](myProperty.PropertyType.ToString().Substring(myProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

				Else
					dt.Columns.Add(New DataColumn(myProperty.Name, myProperty.PropertyType))
				End If
			Next
			Dim dr As DataRow
			For Each b_modificationlog As b_ModificationLog In b_modificationlogList
				dr = dt.NewRow()
				For Each myProperty As PropertyInfo In properties
					If myProperty.GetValue(b_modificationlog, Nothing) Is Nothing Then
						dr(myProperty.Name) = DBNull.Value
					Else
						dr(myProperty.Name) = myProperty.GetValue(b_modificationlog, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			properties = Nothing
			Return dt
		End Function

		#End Region

	End Class

	#End Region

End Namespace
