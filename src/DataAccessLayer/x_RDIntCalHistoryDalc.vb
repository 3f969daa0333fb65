#Region "Namespace"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' x_RDIntCalHistoryDalc
	''' </summary> 
	Public Class x_RDIntCalHistoryDalc
		#Region "Insert Method"

		''' <summary>
		''' Each Insert overload forwards to the four-argument overload. Overloads without a ByRef
		''' key pass a local variable, so the key the database generates is computed but dropped. A
		''' Nothing transaction runs the insert on its own connection, and an empty connection name
		''' selects the configured default.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory)
            Dim RDIntCalHistoryId As Integer = 0
			Insert(x_rdintcalhistory, Nothing, String.Empty, RDIntCalHistoryId)
		End Sub
		''' <summary>
		''' This overload targets another configured database by name; the generated key is again
		''' discarded.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, connectionStringName As [String])
           Dim RDIntCalHistoryId As Integer = 0
			Insert(x_rdintcalhistory, Nothing, connectionStringName, RDIntCalHistoryId)
		End Sub
		''' <summary>
		''' The caller's variable is handed straight through ByRef, so it holds the new identity
		''' value when the call returns.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByRef RDIntCalHistoryId As Integer)
			Insert(x_rdintcalhistory, Nothing, String.Empty, RDIntCalHistoryId)
		End Sub
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, connectionStringName As [String], ByRef RDIntCalHistoryId As Integer)
			Insert(x_rdintcalhistory, Nothing, connectionStringName, RDIntCalHistoryId)
		End Sub
		''' <summary>
		''' Passing a transaction runs the insert on that transaction's connection, so it commits or
		''' rolls back together with the caller's other work.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction, ByRef RDIntCalHistoryId As Integer)
			Insert(x_rdintcalhistory, transaction, String.Empty, RDIntCalHistoryId)
		End Sub
		''' <summary>
		''' These transaction overloads insert inside the caller's transaction but drop the new key.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String])
            Dim RDIntCalHistoryId As Integer = 0
			Insert(x_rdintcalhistory, transaction, connectionStringName, RDIntCalHistoryId)
		End Sub
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction)
            Dim RDIntCalHistoryId As Integer = 0
			Insert(x_rdintcalhistory, transaction, String.Empty, RDIntCalHistoryId)
		End Sub
		''' <summary>
		''' Core insert. It builds a parameterized INSERT of the eight data columns, leaving out
		''' RDIntCalHistoryId because the database produces it. It appends "select scope_identity()"
		''' so that one ExecuteScalar call both inserts the row and returns the new key, which is
		''' written to RDIntCalHistoryId. The model must not be Nothing, since every property is
		''' read.
		''' </summary>
		Public Shared Sub Insert(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String], ByRef RDIntCalHistoryId As Integer)
			Dim db As Database
			' Database selection: Nothing or an empty name means the name held by
			' ConfigManager.ConnectionStringName. Any other value is passed to DatabaseFactory as
			' the name of a configured connection string.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim sqlQuery As New StringBuilder()
			sqlQuery.Append("insert into x_RDIntCalHistory(")
			sqlQuery.Append("[AccountHeadId], [ToDate], [CalculationDate], [NoOfRecords], [PostingType], [PostDate], [Posted], [RecsPosted]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the same names must be
			' used again in AddInParameter below. The value placeholders must stay in the same
			' order as the column list.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CalculationDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("NoOfRecords"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PostingType"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PostDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Posted"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("RecsPosted"))
			sqlQuery.Append(")")
			' scope_identity returns the identity created in this scope by the insert just above,
			' so rows inserted into other tables by triggers do not change the returned key.
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' param is reused for every column: each nullable property that is Nothing becomes
			' DBNull.Value, so the column is stored as NULL.
			Dim param As Object
            If x_rdintcalhistory.AccountHeadId IsNot Nothing Then
                param = x_rdintcalhistory.AccountHeadId
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, param)
            ' A date equal to DateTime.MinValue is also treated as no value and stored as NULL.
            ' The integer properties get no such check here, so an Int32.MinValue is written as
            ' that number.
            If x_rdintcalhistory.ToDate IsNot Nothing AndAlso x_rdintcalhistory.ToDate.Value <> DateTime.MinValue Then
                param = x_rdintcalhistory.ToDate
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, param)
            If x_rdintcalhistory.CalculationDate IsNot Nothing AndAlso x_rdintcalhistory.CalculationDate.Value <> DateTime.MinValue Then
                param = x_rdintcalhistory.CalculationDate
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, param)
            If x_rdintcalhistory.NoOfRecords IsNot Nothing Then
                param = x_rdintcalhistory.NoOfRecords
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("NoOfRecords"), DbType.Int32, param)
            If x_rdintcalhistory.PostingType IsNot Nothing Then
                param = x_rdintcalhistory.PostingType
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PostingType"), DbType.String, param)
            If x_rdintcalhistory.PostDate IsNot Nothing AndAlso x_rdintcalhistory.PostDate.Value <> DateTime.MinValue Then
                param = x_rdintcalhistory.PostDate
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PostDate"), DbType.DateTime, param)
            If x_rdintcalhistory.Posted IsNot Nothing Then
                param = x_rdintcalhistory.Posted
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Posted"), DbType.Boolean, param)
            If x_rdintcalhistory.RecsPosted IsNot Nothing Then
                param = x_rdintcalhistory.RecsPosted
            Else
                param = DBNull.Value
            End If
			db.AddInParameter(dbCommand, db.BuildParameterName("RecsPosted"), DbType.Int32, param)
			Try
				If transaction Is Nothing Then
                    ' ExecuteScalar returns the scope_identity value, which SQL Server types as
                    ' numeric, so it arrives as a Decimal; CInt converts it, for example 1042D to
                    ' 1042.
                    RDIntCalHistoryId = CInt(db.ExecuteScalar(dbCommand))
				Else
                    RDIntCalHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
                Finally
                  ' The command's connection is closed here only when no transaction was given. A
                  ' transaction's connection belongs to the caller and must stay open until they
                  ' commit or roll back.
                  If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
			End Try
		End Sub
		#End Region

		#Region "Update Method"

		''' <summary>
		''' Update overloads all end in the four-argument version. Those without criteria pass
		''' Nothing, which makes the UPDATE target the row whose RDIntCalHistoryId matches the
		''' model.
		''' </summary>
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory) As Integer
			Return Update(x_rdintcalhistory, Nothing, Nothing, [String].Empty)
		End Function
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_rdintcalhistory, Nothing, transaction, [String].Empty)
		End Function
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String]) As Integer
			Return Update(x_rdintcalhistory, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Criteria text becomes the whole WHERE clause, so one call can set the same values on
		''' many rows; the model's key is then ignored.
		''' </summary>
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal criteria As String) As Integer
			Return Update(x_rdintcalhistory, criteria, Nothing, [String].Empty)
		End Function
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal criteria As String, connectionStringName As [String]) As Integer
			Return Update(x_rdintcalhistory, criteria, Nothing, connectionStringName)
		End Function
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(x_rdintcalhistory, criteria, transaction, [String].Empty)
		End Function
		''' <summary>
		''' Core update. It builds a partial SET list where only properties that are not Nothing
		''' become "Column = parameter" pairs. A model with just Posted and RecsPosted filled
		''' updates those two columns and leaves the rest untouched. The return value is the
		''' affected-row count from ExecuteNonQuery.
		''' </summary>
		Public Shared Function Update(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String]) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder()
			If x_rdintcalhistory.AccountHeadId IsNot Nothing Then
				' A comma goes before every pair except the first, found by testing whether the
				' builder is still empty. With an "@" prefix, setting NoOfRecords and Posted
				' yields "NoOfRecords = @NoOfRecords, Posted = @Posted".
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If x_rdintcalhistory.ToDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
			End If
			If x_rdintcalhistory.CalculationDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CalculationDate = {0}", db.BuildParameterName("CalculationDate"))
			End If
			If x_rdintcalhistory.NoOfRecords IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("NoOfRecords = {0}", db.BuildParameterName("NoOfRecords"))
			End If
			If x_rdintcalhistory.PostingType IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PostingType = {0}", db.BuildParameterName("PostingType"))
			End If
			If x_rdintcalhistory.PostDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PostDate = {0}", db.BuildParameterName("PostDate"))
			End If
			If x_rdintcalhistory.Posted IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Posted = {0}", db.BuildParameterName("Posted"))
			End If
			If x_rdintcalhistory.RecsPosted IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("RecsPosted = {0}", db.BuildParameterName("RecsPosted"))
			End If
			' If no property is set there is nothing to update, so 0 is returned without opening a
			' connection or running SQL.
			If sqlQuery.Length = 0 Then
				Return 0
			End If
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  RDIntCalHistoryId = {0}", db.BuildParameterName("RDIntCalHistoryId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			' The statement head is inserted at position 0 only after the SET list and WHERE
			' clause are done, because the empty-builder tests above rely on the builder holding
			' only SET pairs.
			sqlQuery.Insert(0, "update x_RDIntCalHistory set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			' Parameters are added under exactly the same conditions as their SET pairs, so each
			' placeholder has one matching parameter. Changing one condition without the other
			' breaks the command.
			If x_rdintcalhistory.AccountHeadId IsNot Nothing Then
				' Equals boxes the nullable value, so a stored Int32.MinValue compares equal and
				' is sent as DBNull. Callers can clear a column to NULL with that sentinel, while
				' Nothing leaves the column out of the statement entirely.
				If Equals(x_rdintcalhistory.AccountHeadId, Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_rdintcalhistory.AccountHeadId)
				End If
			End If
			If x_rdintcalhistory.ToDate IsNot Nothing Then
				If Equals(x_rdintcalhistory.ToDate, DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, x_rdintcalhistory.ToDate)
				End If
			End If
			If x_rdintcalhistory.CalculationDate IsNot Nothing Then
				If Equals(x_rdintcalhistory.CalculationDate, DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, x_rdintcalhistory.CalculationDate)
				End If
			End If
			If x_rdintcalhistory.NoOfRecords IsNot Nothing Then
				If Equals(x_rdintcalhistory.NoOfRecords, Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("NoOfRecords"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("NoOfRecords"), DbType.Int32, x_rdintcalhistory.NoOfRecords)
				End If
			End If
			' PostingType and Posted have no sentinel: a non-Nothing string or Boolean is always
			' written as given.
			If x_rdintcalhistory.PostingType IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PostingType"), DbType.String, x_rdintcalhistory.PostingType)
			End If
			If x_rdintcalhistory.PostDate IsNot Nothing Then
				If Equals(x_rdintcalhistory.PostDate, DateTime.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PostDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PostDate"), DbType.DateTime, x_rdintcalhistory.PostDate)
				End If
			End If
			If x_rdintcalhistory.Posted IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("Posted"), DbType.Boolean, x_rdintcalhistory.Posted)
			End If
			If x_rdintcalhistory.RecsPosted IsNot Nothing Then
				If Equals(x_rdintcalhistory.RecsPosted, Int32.MinValue) Then
					db.AddInParameter(dbCommand, db.BuildParameterName("RecsPosted"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("RecsPosted"), DbType.Int32, x_rdintcalhistory.RecsPosted)
				End If
			End If
			' The key parameter is added only when the WHERE clause uses it, that is when criteria
			' is empty. RDIntCalHistoryId is read from the model, so it must hold the key of an
			' existing row.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("RDIntCalHistoryId"), DbType.Int32, x_rdintcalhistory.RDIntCalHistoryId)
			End If

			Dim affectedRows As Integer
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the UPDATE changed. A result of 0
					' means no row matched the key or criteria, and it is returned like any other
					' count, not raised.
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			   Finally
                  If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
			End Try

			Return affectedRows
		End Function
		#End Region

		#Region "Delete Method "

		''' <summary>
		''' Delete overloads that take a model pass Nothing criteria, which deletes by the model's
		''' key. Overloads that take criteria pass Nothing for the model.
		''' </summary>
		Public Shared Function Delete(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory) As Integer
			Return Delete(x_rdintcalhistory, Nothing, Nothing, [String].Empty)
		End Function
		Public Shared Function Delete(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(x_rdintcalhistory, Nothing, transaction, [String].Empty)
		End Function
		Public Shared Function Delete(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String]) As Integer
			Return Delete(x_rdintcalhistory, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' Criteria must be non-empty with this overload. An empty value falls back to deleting by
		''' key, which reads the key from the Nothing model.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As [String]) As Integer
			Return Delete(Nothing, criteria, Nothing, [String].Empty)
		End Function
		Public Shared Function Delete(ByVal criteria As String, connectionStringName As [String]) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		Public Shared Function Delete(ByVal criteria As [String], ByVal transaction As System.Data.Common.DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, [String].Empty)
		End Function
		''' <summary>
		''' Core delete. With empty criteria it removes the single row matching the model's
		''' RDIntCalHistoryId; otherwise it removes every row matching the criteria text. It returns
		''' the number of rows deleted, 0 if none matched.
		''' </summary>
		Public Shared Function Delete(ByVal x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory, ByVal criteria As [String], ByVal transaction As System.Data.Common.DbTransaction, connectionStringName As [String]) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim sqlQuery As New StringBuilder()
			sqlQuery.AppendFormat("delete from x_RDIntCalHistory")

			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where RDIntCalHistoryId =  {0}", db.BuildParameterName("RDIntCalHistoryId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			' This mirrors the WHERE choice above: the key parameter is supplied only for
			' key-based deletion.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("RDIntCalHistoryId"), DbType.Int32, x_rdintcalhistory.RDIntCalHistoryId)
			End If

			Dim affectedRows As Integer
			Try
				' Running on the caller's transaction lets a later rollback undo the delete.
				If transaction Is Nothing Then
					affectedRows = db.ExecuteNonQuery(dbCommand)
				Else
					affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			   Finally
                  If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
			End Try

			Return affectedRows
		End Function
		#End Region

		#Region "Retrieve Methods "
		''' <summary>
		''' Retrieves a list of x_RDIntCalHistory objects based on supplied criteria.
		''' </summary>
		''' <param name="criteria"></param>
		''' <param name="connectionStringName">
		''' Connection string name is optional. If not specified then the configured default connection string name is used.
		''' </param>
		''' <returns>List of x_RDIntCalHistory objects</returns>
		Public Shared Function Retrieve(ByVal criteria As String, connectionStringName As [String]) As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			' Criteria is appended as SQL text after " where ", so it must be a valid condition
			' over x_RDIntCalHistory columns, for example "Posted = 0 and AccountHeadId = 7".
			' Empty criteria returns every row.
			Dim sqlQuery As String = "select * from x_RDIntCalHistory"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Dim x_rdintcalhistoryList As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			Try
				' BuildList consumes the whole reader inside the Try, and the Finally closes the
				' reader even if mapping fails part way.
				dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
				x_rdintcalhistoryList = BuildList(DirectCast(dataReader, DbDataReader))
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try
			Return x_rdintcalhistoryList
		End Function
		''' <summary>
		''' These convenience overloads pass empty strings: no criteria returns the whole table, and
		''' no connection name uses the configured default.
		''' </summary>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			Return Retrieve([String].Empty, [String].Empty)
		End Function
		Public Shared Function Retrieve(ByVal criteria As [String]) As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			Return Retrieve(criteria, [String].Empty)
		End Function

		''' <summary>
		''' One row is looked up by formatting the integer key into a criteria string; 15 gives
		''' "RDIntCalHistoryId = 15". The method returns Nothing when no row matches, otherwise the
		''' first entry of the list.
		''' </summary>
		Public Shared Function RetrieveByKey(rdintcalhistoryid As Integer, connectionStringName As [String]) As Pelravia.Bank.Model.x_RDIntCalHistory
			Dim x_rdintcalhistoryList As List(Of Pelravia.Bank.Model.x_RDIntCalHistory) = Retrieve(String.Format("RDIntCalHistoryId = {0}", rdintcalhistoryid), connectionStringName)
			If x_rdintcalhistoryList.Count = 0 Then
				Return Nothing
			End If
			Return x_rdintcalhistoryList(0)
		End Function
		Public Shared Function RetrieveByKey(rdintcalhistoryid As Integer) As Pelravia.Bank.Model.x_RDIntCalHistory
			Return RetrieveByKey(rdintcalhistoryid, [String].Empty)
		End Function

		''' <summary>
		''' Each reader row is mapped to a new model object by column name, so the result set must
		''' contain all nine columns. A NULL column leaves the property at whatever the model's
		''' constructor sets. Entries keep the order the reader returns rows.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			Dim x_rdintcalhistoryList As New List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			While dataReader.Read()
				Dim x_rdintcalhistory As New Pelravia.Bank.Model.x_RDIntCalHistory()
				If (Not IsDBNull(dataReader("RDIntCalHistoryId"))) Then
					x_rdintcalhistory.RDIntCalHistoryId = CInt(dataReader("RDIntCalHistoryId"))
				End If
				If (Not IsDBNull(dataReader("AccountHeadId"))) Then
					x_rdintcalhistory.AccountHeadId = CInt(dataReader("AccountHeadId"))
				End If
				If (Not IsDBNull(dataReader("ToDate"))) Then
					x_rdintcalhistory.ToDate = CDate(dataReader("ToDate"))
				End If
				If (Not IsDBNull(dataReader("CalculationDate"))) Then
					x_rdintcalhistory.CalculationDate = CDate(dataReader("CalculationDate"))
				End If
				If (Not IsDBNull(dataReader("NoOfRecords"))) Then
					x_rdintcalhistory.NoOfRecords = CInt(dataReader("NoOfRecords"))
				End If
				If (Not IsDBNull(dataReader("PostingType"))) Then
					x_rdintcalhistory.PostingType = CStr(dataReader("PostingType"))
				End If
				If (Not IsDBNull(dataReader("PostDate"))) Then
					x_rdintcalhistory.PostDate = CDate(dataReader("PostDate"))
				End If
				If (Not IsDBNull(dataReader("Posted"))) Then
					x_rdintcalhistory.Posted = CBool(dataReader("Posted"))
				End If
				If (Not IsDBNull(dataReader("RecsPosted"))) Then
					x_rdintcalhistory.RecsPosted = CInt(dataReader("RecsPosted"))
				End If
				x_rdintcalhistoryList.Add(x_rdintcalhistory)
			End While
			Return x_rdintcalhistoryList
		End Function

		''' <summary>
		''' A DataTable is converted by reflection: for each row a fresh model is created, and every
		''' public property is set from the column of the same name, so the table needs a column for
		''' each property. The method returns Nothing, not an empty list, when the table has no
		''' rows.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim x_rdintcalhistoryList As New List(Of Pelravia.Bank.Model.x_RDIntCalHistory)
			' This first instance exists only to read the property list once. Each row gets its
			' own new object inside the loop, so list entries are never shared.
			Dim x_rdintcalhistory As New Pelravia.Bank.Model.x_RDIntCalHistory()
			Dim properties As System.Reflection.PropertyInfo() = x_rdintcalhistory.[GetType]().GetProperties()
			For Each dr As DataRow In dt.Rows
                x_rdintcalhistory = New Pelravia.Bank.Model.x_RDIntCalHistory()
                For Each pr As PropertyInfo In properties

                    If dr(pr.Name) Is DBNull.Value Then
                        pr.SetValue(x_rdintcalhistory, Nothing, Nothing)
                    Else
                        ' SetValue passes the column value through unconverted, so the column's
                        ' type must match the property's type, for example an Int32 column for an
                        ' Integer? property.
                        pr.SetValue(x_rdintcalhistory, dr(pr.Name), Nothing)
                    End If
                Next
                x_rdintcalhistoryList.Add(x_rdintcalhistory)
            Next

            x_rdintcalhistory = Nothing
			properties = Nothing
			Return x_rdintcalhistoryList
		End Function

		''' <summary>
		''' A DataTable is built with one column per public property of the first item's type and
		''' one row per list item, the reverse of ToListOfObjects. The method returns Nothing for an
		''' empty list.
		''' </summary>
		Public Shared Function ToDataTable(x_rdintcalhistoryList As List(Of Pelravia.Bank.Model.x_RDIntCalHistory)) As DataTable
			If x_rdintcalhistoryList.Count = 0 Then
				Return Nothing
			End If
			Dim dr As DataRow
			Dim properties As System.Reflection.PropertyInfo() = x_rdintcalhistoryList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				' DataColumn does not accept Nullable types, so for generic properties the type
				' argument is taken from the type name. "System.Nullable`1[System.Int32]" is cut
				' at "[" to "[System.Int32]", and the brackets are removed to give "System.Int32".
				' That name is then resolved ignoring case and without throwing.
				If [property].PropertyType.IsGenericType = True Then
					dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i += 1
			End While
			i = 0
			Dim x_rdintcalhistory As Pelravia.Bank.Model.x_RDIntCalHistory
			' Values are copied property by property into a new row, and the row is added to the
			' table only after all of its columns are set.
			While i < x_rdintcalhistoryList.Count
				x_rdintcalhistory = x_rdintcalhistoryList(i)
				dr = dt.NewRow()
				For Each pr As System.Reflection.PropertyInfo In properties
					' Property values of Nothing are stored as DBNull.Value, so unset nullable
					' fields appear as database nulls in the table.
					If pr.GetValue(x_rdintcalhistory, Nothing) Is Nothing Then
						dr(pr.Name) = DBNull.Value
					Else
						dr(pr.Name) = pr.GetValue(x_rdintcalhistory, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				i += 1
			End While
			dr = Nothing
			properties = Nothing
			Return dt
		End Function
		#End Region


	End Class
End Namespace
