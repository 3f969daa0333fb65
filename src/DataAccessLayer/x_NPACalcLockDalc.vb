#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Provides static insert, update, delete and query operations for the x_NPACalcLock table,
	''' plus conversions between entity lists and DataTables. Each short public overload fills in
	''' defaults and forwards to one full method that takes the entity, an optional criteria string,
	''' an optional transaction and an optional connection string name. An empty connection name
	''' falls back to ConfigManager.ConnectionStringName. Values travel as named parameters built
	''' with db.BuildParameterName, while a criteria string is appended as raw SQL after "where".
	''' Without a transaction, each write closes its command's connection in Finally; with one, the
	''' connection is left to the transaction's owner, and Retrieve maps reader rows to entities
	''' through BuildList.
	''' </summary>
	Public Class x_NPACalcLockDalc

#Region "Insert Overloads"

		''' <summary>
		''' Use this overload when the generated key is not needed; the new NPACalcLockId is written
		''' to a local and discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock)
			Dim x_npacalclockId As Integer = 0
			Insert(x_npacalclock, Nothing, String.Empty, x_npacalclockId)
		End Sub

		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal connectionStringName As String)
			Dim x_npacalclockId As Integer = 0
			Insert(x_npacalclock, Nothing, connectionStringName, x_npacalclockId)
		End Sub

		''' <summary>
		''' NPACalcLockId is ByRef and receives the identity value the database generated for the
		''' new row.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByRef NPACalcLockId As Integer)
			Insert(x_npacalclock, Nothing, String.Empty, NPACalcLockId)
		End Sub

		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal connectionStringName As String, ByRef NPACalcLockId As Integer)
			Insert(x_npacalclock, Nothing, connectionStringName, NPACalcLockId)
		End Sub

		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction, ByRef NPACalcLockId As Integer)
			Insert(x_npacalclock, transaction, String.Empty, NPACalcLockId)
		End Sub

		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim x_npacalclockId As Integer = 0
			Insert(x_npacalclock, transaction, connectionStringName, x_npacalclockId)
		End Sub

		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction)
			Dim x_npacalclockId As Integer = 0
			Insert(x_npacalclock, transaction, String.Empty, x_npacalclockId)
		End Sub

		''' <summary>
		''' Unlike Update, every column is always written here, and any property that is Nothing
		''' becomes SQL NULL. NPACalcLockId is not in the column list because the database generates
		''' it and it is read back afterwards.
		''' </summary>
		Public Shared Sub Insert(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NPACalcLockId As Integer)

			Dim db As Database
			' A Nothing or empty name both select the configured default connection, so the
			' overloads can pass String.Empty to mean "default".
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' Create query string  
			Dim query As New StringBuilder()
			' The column list and the parameter list below are matched by position, so a column
			' added here needs its parameter at the same place in the values list and an
			' AddInParameter call below.
			query.Append("insert into x_NPACalcLock(")
			query.Append("[NPACalculationDate], [AccountHeadId], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

			query.Append(") values( ")

			query.AppendFormat("{0}", db.BuildParameterName("NPACalculationDate"))
			query.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
			query.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
			query.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			query.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			query.Append(")")
			' The identity query runs in the same batch and scope as the insert, so ExecuteScalar
			' returns the key of this row and not one created elsewhere, such as by a trigger.
			query.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(query.ToString())
			Dim obj As Object = Nothing

			' The one obj variable is reused for every parameter; each property without a value is
			' sent as DBNull.Value so the column is stored as NULL.
			If x_npacalclock.NPACalculationDate IsNot Nothing Then
				obj = x_npacalclock.NPACalculationDate
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, obj)
			If x_npacalclock.AccountHeadId IsNot Nothing Then
				obj = x_npacalclock.AccountHeadId
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, obj)
			If x_npacalclock.PassedBy IsNot Nothing Then
				obj = x_npacalclock.PassedBy
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, obj)
			If x_npacalclock.CreatedBy IsNot Nothing Then
				obj = x_npacalclock.CreatedBy
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
			If x_npacalclock.CreatedOn IsNot Nothing Then
				obj = x_npacalclock.CreatedOn
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
			If x_npacalclock.LastModifiedBy IsNot Nothing Then
				obj = x_npacalclock.LastModifiedBy
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
			If x_npacalclock.LastModifiedOn IsNot Nothing Then
				obj = x_npacalclock.LastModifiedOn
			Else
				obj = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)
			Try
				' With no transaction the Database object opens its own connection; with a
				' transaction the command joins that transaction's connection so the insert
				' commits or rolls back with the caller's other work.
				If transaction Is Nothing Then
					NPACalcLockId = CInt(db.ExecuteScalar(dbCommand))
				Else
					NPACalcLockId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owns it. A transaction's
				' connection must stay open for later commands and for Commit or Rollback.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "Update Overloads"

		''' <summary>
		''' A Nothing criteria means the update is matched on the entity's NPACalcLockId.
		''' </summary>
		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock) As Integer
			Return Update(x_npacalclock, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction) As Integer
			Return Update(x_npacalclock, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_npacalclock, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' When criteria is given, it replaces the key match completely, so one call can change
		''' many rows at once.
		''' </summary>
		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal criteria As String) As Integer
			Return Update(x_npacalclock, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_npacalclock, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_npacalclock, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Only properties that hold a value go into the SET list, so Nothing means "leave this
		''' column unchanged". To store NULL, set an integer property to Integer.MinValue or a date
		''' property to the default Date (01/01/0001). Returns the affected row count.
		''' </summary>
		Public Shared Function Update(ByVal x_npacalclock As x_NPACalcLock, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' Create query string
			Dim query As New StringBuilder()
			' ", " is added only when something is already in the builder. For example, if only
			' AccountHeadId and PassedBy have values, the SET list becomes "AccountHeadId =
			' @AccountHeadId, PassedBy = @PassedBy" with SQL Server's @ prefix.
			If x_npacalclock.NPACalculationDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("NPACalculationDate = {0}", db.BuildParameterName("NPACalculationDate"))
			End If
			If x_npacalclock.AccountHeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If x_npacalclock.PassedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
			End If
			If x_npacalclock.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_npacalclock.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_npacalclock.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_npacalclock.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(query.ToString()) Then
					query.Append(", ")
				End If
				query.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' If no property has a value there is nothing to set, so 0 is returned without opening
			' a connection. Callers cannot tell this apart from "no row matched".
			If query.Length = 0 Then
				Return 0
			End If

			' With the default key match, the NPACalcLockId parameter is added further down. With
			' custom criteria, that parameter is not added and the criteria text goes into the SQL
			' as written.
			If String.IsNullOrEmpty(criteria) Then
				query.AppendFormat("  where  NPACalcLockId = {0}", db.BuildParameterName("NPACalcLockId"))
			Else
				query.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted only after the empty-list check, so the
			' check above could test for an empty builder.
			query.Insert(0, "update x_NPACalcLock set ")
			dbCommand = db.GetSqlStringCommand(query.ToString())
			' Parameters must be added under exactly the same conditions as the SET clauses above.
			' Otherwise the SQL would name a parameter that was never supplied. Comparing .Value
			' with Nothing tests against the default Date, and that date is the marker for writing
			' NULL.
			If x_npacalclock.NPACalculationDate IsNot Nothing Then
				If x_npacalclock.NPACalculationDate.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("NPACalculationDate"), DbType.DateTime, x_npacalclock.NPACalculationDate)
				End If
			End If

			If x_npacalclock.AccountHeadId IsNot Nothing Then
				' Integer.MinValue is the marker for "write NULL". For example, PassedBy =
				' Integer.MinValue produces "PassedBy = @PassedBy" with a DBNull value, while
				' PassedBy = 7 stores 7.
				If x_npacalclock.AccountHeadId.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_npacalclock.AccountHeadId)
				End If
			End If

			If x_npacalclock.PassedBy IsNot Nothing Then
				If x_npacalclock.PassedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_npacalclock.PassedBy)
				End If
			End If

			If x_npacalclock.CreatedBy IsNot Nothing Then
				If x_npacalclock.CreatedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_npacalclock.CreatedBy)
				End If
			End If

			If x_npacalclock.CreatedOn IsNot Nothing Then
				If x_npacalclock.CreatedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_npacalclock.CreatedOn)
				End If
			End If

			If x_npacalclock.LastModifiedBy IsNot Nothing Then
				If x_npacalclock.LastModifiedBy.Value = Integer.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_npacalclock.LastModifiedBy)
				End If
			End If

			If x_npacalclock.LastModifiedOn IsNot Nothing Then
				If x_npacalclock.LastModifiedOn.Value = Nothing Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_npacalclock.LastModifiedOn)
				End If
			End If

			' The key parameter is needed only by the default where clause built above; custom
			' criteria carry no parameters.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("NPACalcLockId"), DbType.Int32, x_npacalclock.NPACalcLockId)
			End If

			Try
				Dim affectedRows As Integer
				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				' The count is 0 when no row has that NPACalcLockId or matches the criteria.
				Return affectedRows
			Catch ex As Exception
				' The exception is rethrown so the Finally block can still close the connection
				' before it propagates.
				Throw ex
			Finally
				' close the db connection
				' The Connection object is closed after the ExecuteScalar method call, when not using transactions, not even implicit ones. 
				' However, for the duration of the transactions, the Connection object remains open. 
				' When using explicit local transactions, the Connection is closed by calling Commit or Rollback. 
				' When using implicit and distributed transactions, the Connection is closed when you call Dispose.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Delete Overloads"
		''' <summary>
		''' Deletes the single row whose key equals the entity's NPACalcLockId.
		''' </summary>
		Public Shared Function Delete(ByVal x_npacalclock As x_NPACalcLock) As Integer
			Return Delete(x_npacalclock, Nothing, Nothing, String.Empty)
		End Function


		Public Shared Function Delete(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_npacalclock, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal x_npacalclock As x_NPACalcLock, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_npacalclock, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria overloads pass no entity. The full method reads the entity only when
		''' criteria is empty.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Builds "delete from x_NPACalcLock where ..." using either the key parameter or the raw
		''' criteria, and returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(ByVal x_npacalclock As x_NPACalcLock, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			' Create query string
			Dim query As New StringBuilder()
			query.AppendFormat("delete from x_NPACalcLock")

			' An empty criteria deletes by key, so a caller can never delete a whole table by
			' passing an empty string; doing that takes explicit criteria such as "1 = 1".
			If String.IsNullOrEmpty(criteria) Then
				query.AppendFormat(" where NPACalcLockId =  {0}", db.BuildParameterName("NPACalcLockId"))
			Else
				query.AppendFormat(" where {0}", criteria)
			End If
			dbCommand = db.GetSqlStringCommand(query.ToString())
			If String.IsNullOrEmpty(criteria) Then
				' The key comes from the entity, so the entity must be supplied whenever criteria
				' is empty.
				db.AddInParameter(dbCommand, db.BuildParameterName("NPACalcLockId"), DbType.Int32, x_npacalclock.NPACalcLockId)
			End If

			Try
				Dim affectedRows As Integer
				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				Return affectedRows
			Catch ex As Exception
				Throw ex
			Finally
				' The Connection object is closed after the ExecuteScalar method call, when not using transactions, not even implicit ones. 
				' However, for the duration of the transactions, the Connection object remains open. 
				' When using explicit local transactions, the Connection is closed by calling Commit or Rollback. 
				' When using implicit and distributed transactions, the Connection is closed when you call Dispose.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Retrieve Overloads"

		''' <summary>
		''' Builds "select * from x_NPACalcLock", adding " where " and the criteria only when
		''' criteria is non-empty, so empty criteria returns every row. An empty result is an empty
		''' list, not Nothing.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_NPACalcLock)

			' Create query string
			Dim selectQuery As String = "select * from x_NPACalcLock"
			If Not String.IsNullOrEmpty(criteria) Then
				selectQuery += " where " & criteria
			End If


			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dataReader As IDataReader = Nothing

			Try
				dataReader = db.ExecuteReader(CommandType.Text, selectQuery)
				' BuildList reads the whole result set before Return completes, so the reader can
				' be closed in Finally without losing rows.
				Return BuildList(dataReader)

			Catch ex As Exception
				Throw ex
			Finally

				' The reader is closed even when BuildList throws partway through, so a failed
				' read does not leave it open.
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try

		End Function

		Public Shared Function Retrieve() As List(Of x_NPACalcLock)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_NPACalcLock)
			Return Retrieve(criteria, String.Empty)
		End Function


		''' <summary>
		''' Because the key is an Integer, the criteria text holds only digits and an optional sign.
		''' For example, 42 gives "select * from x_NPACalcLock where NPACalcLockId = 42". Returns
		''' the first matching row, or Nothing when no row matches.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal npacalclockid As Integer, ByVal connectionStringName As String) As x_NPACalcLock
			Dim alx_NPACalcLock As List(Of x_NPACalcLock) = Retrieve(String.Format("NPACalcLockId = {0}", npacalclockid), connectionStringName)
			If alx_NPACalcLock.Count = 0 Then
				Return Nothing
			End If
			Return alx_NPACalcLock(0)
		End Function

		Public Shared Function RetrieveByKey(ByVal npacalclockid As Integer) As x_NPACalcLock
			Return RetrieveByKey(npacalclockid, String.Empty)
		End Function

#End Region

#Region "Build List"
		''' <summary>
		''' Maps each reader row to a new entity by column name, so the result set must contain
		''' every column read here, and select * provides them. A NULL column is skipped, which
		''' leaves that property as a newly constructed x_NPACalcLock has it.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_NPACalcLock)
			Dim alx_NPACalcLock As New List(Of x_NPACalcLock)()

			While dataReader.Read()
				Dim autox_NPACalcLock As New x_NPACalcLock()

				' The CType calls expect the column types to match the properties: int columns to
				' Integer and datetime columns to Date. A different column type would throw an
				' InvalidCastException here.
				If Not IsDBNull(dataReader("NPACalcLockId")) Then autox_NPACalcLock.NPACalcLockId = CType(dataReader("NPACalcLockId"), Integer)
				If Not IsDBNull(dataReader("NPACalculationDate")) Then autox_NPACalcLock.NPACalculationDate = CType(dataReader("NPACalculationDate"), Date)
				If Not IsDBNull(dataReader("AccountHeadId")) Then autox_NPACalcLock.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
				If Not IsDBNull(dataReader("PassedBy")) Then autox_NPACalcLock.PassedBy = CType(dataReader("PassedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedBy")) Then autox_NPACalcLock.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				If Not IsDBNull(dataReader("CreatedOn")) Then autox_NPACalcLock.CreatedOn = CType(dataReader("CreatedOn"), Date)
				If Not IsDBNull(dataReader("LastModifiedBy")) Then autox_NPACalcLock.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				If Not IsDBNull(dataReader("LastModifiedOn")) Then autox_NPACalcLock.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)

				alx_NPACalcLock.Add(autox_NPACalcLock)
			End While
			Return alx_NPACalcLock
		End Function
#End Region

#Region "ToList"

		''' <summary>
		''' Returns Nothing, not an empty list, for a table with no rows, so callers must check for
		''' Nothing. Every public property of x_NPACalcLock needs a column of the same name in dt;
		''' otherwise dr(info.Name) throws.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_NPACalcLock)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim alx_NPACalcLock As New List(Of x_NPACalcLock)()
			' This first instance is used only to get the property list once; a fresh entity is
			' created for each row inside the loop.
			Dim autox_NPACalcLock As New x_NPACalcLock()
			Dim properties() As PropertyInfo = autox_NPACalcLock.[GetType]().GetProperties()
			For Each dr As DataRow In dt.Rows
				autox_NPACalcLock = New x_NPACalcLock()
				For Each info As PropertyInfo In properties
					If dr(info.Name) Is DBNull.Value Then
						info.SetValue(autox_NPACalcLock, Nothing, Nothing)
					Else
						' The raw column value is assigned by reflection, so its type must be
						' assignable to the property, for example an Int32 column to an Integer
						' property.
						info.SetValue(autox_NPACalcLock, dr(info.Name), Nothing)
					End If
				Next
				alx_NPACalcLock.Add(autox_NPACalcLock)
			Next
			autox_NPACalcLock = Nothing
			properties = Nothing
			Return alx_NPACalcLock
		End Function
#End Region
#Region "ToDataTable"
		''' <summary>
		''' Returns Nothing for an empty list. Columns are taken from the runtime type of the first
		''' item, so all items are expected to be of that type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_npacalclockList As List(Of x_NPACalcLock)) As DataTable
			If x_npacalclockList.Count = 0 Then
				Return Nothing
			End If
			Dim properties() As PropertyInfo = x_npacalclockList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()

			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As PropertyInfo = properties(i)
				' DataColumn does not accept Nullable types, so the inner type name is cut out of
				' the type's string form. For example, "System.Nullable`1[System.Int32]" becomes
				' "[System.Int32]", then "System.Int32". Type.GetType then resolves it
				' case-insensitively without throwing.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i += 1
			End While

			Dim dr As DataRow = Nothing
			For Each x_npacalclockData As x_NPACalcLock In x_npacalclockList
				dr = dt.NewRow()
				For Each info As PropertyInfo In properties
					' Properties without a value are stored as DBNull.Value, which is how a
					' DataRow marks a missing value. This mirrors ToListOfObjects, which turns
					' DBNull back into Nothing.
					If info.GetValue(x_npacalclockData, Nothing) Is Nothing Then
						dr(info.Name) = DBNull.Value
					Else
						dr(info.Name) = info.GetValue(x_npacalclockData, Nothing)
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
End Namespace
