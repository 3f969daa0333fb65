Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data-access helper for the h_DiscipActionHistory table. Each public overload fills in
''' defaults and forwards to one full overload per operation. Each full overload picks its database
''' the same way. It builds parameterized SQL text, runs it on the given transaction if there is
''' one, and otherwise closes the command's connection afterwards.
''' </summary>
Public Class h_DiscipActionHistoryDalc


#Region "Insert Method"


	
	''' <summary>
	''' Overloads without a ByRef id still run the identity query, but they send the generated key
	''' into a local that is then dropped.
	''' </summary>
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory)
		Dim DiscipActionHistoryId As Integer = 0
		Insert(h_discipactionhistory, Nothing, String.Empty, DiscipActionHistoryId)
	End Sub
	
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal connectionStringName As String)
		Dim DiscipActionHistoryId As Integer = 0
		Insert(h_discipactionhistory, Nothing, connectionStringName, DiscipActionHistoryId)
	End Sub
		
	
	''' <summary>
	''' Use a ByRef overload when the caller needs the key the database generated for the new row.
	''' </summary>
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByRef DiscipActionHistoryId As Integer)
		Insert(h_discipactionhistory, Nothing, String.Empty, DiscipActionHistoryId)
	End Sub
	
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal connectionStringName As String, ByRef DiscipActionHistoryId As Integer)
		Insert(h_discipactionhistory, Nothing, connectionStringName, DiscipActionHistoryId)
	End Sub
		
	
	''' <summary>
	''' With a transaction, the insert joins the caller's unit of work, and the caller must commit
	''' or roll back.
	''' </summary>
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction, ByRef DiscipActionHistoryId As Integer)
		Insert(h_discipactionhistory, transaction, String.Empty, DiscipActionHistoryId)
	End Sub
	
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim DiscipActionHistoryId As Integer = 0
		Insert(h_discipactionhistory, transaction, connectionStringName, DiscipActionHistoryId)
	End Sub
	
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction)
		Dim DiscipActionHistoryId As Integer = 0
		Insert(h_discipactionhistory, transaction, String.Empty, DiscipActionHistoryId)
	End Sub
		
	
	''' <summary>
	''' The full insert writes all eight non-key columns and never the key column, so the key must
	''' be generated by the database. The trailing "select scope_identity()" makes ExecuteScalar
	''' return the identity created by this insert's scope, and that value is converted to Integer
	''' into DiscipActionHistoryId.
	''' </summary>
	Public Shared Sub Insert(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DiscipActionHistoryId As Integer)
		Dim db As Database
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so every
		' overload that passes String.Empty uses the configured default database.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = new StringBuilder()
		
		sqlQuery.Append("insert into h_DiscipActionHistory(")
		sqlQuery.Append("[EmployeeId], [DiscpActDate], [DiscpActionId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' BuildParameterName is called with the same name here and again in AddInParameter, so
		' each placeholder in the text matches exactly one added parameter.
		sqlQuery.AppendFormat("{0}",db.BuildParameterName("EmployeeId"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("DiscpActDate"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("DiscpActionId"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("Remarks"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}",db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' Both statements go in one command batch, so the scalar read comes back on the same
		' connection and scope as the insert.
		sqlQuery.Append(" select scope_identity()")
		
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		
		' One variable is reused for every column; each branch below assigns it before its
		' AddInParameter call, so no stale value carries over.
		Dim objectValue As Object 
		
		' Every column always gets a parameter, with Nothing mapped to DBNull, so the eight
		' placeholders are always bound. Integer columns have no Int32.MinValue check here; only
		' Nothing becomes NULL.
		If h_discipactionhistory.EmployeeId IsNot Nothing Then
			objectValue =  h_discipactionhistory.EmployeeId
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, objectValue)
		
		' DateTime.MinValue is treated like Nothing. For example, DiscpActDate = DateTime.MinValue
		' is stored as NULL rather than as year 1.
		If h_discipactionhistory.DiscpActDate IsNot Nothing AndAlso h_discipactionhistory.DiscpActDate.Value <> DateTime.MinValue Then
			objectValue =  h_discipactionhistory.DiscpActDate
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActDate"), DbType.DateTime, objectValue)
		
		If h_discipactionhistory.DiscpActionId IsNot Nothing Then
			objectValue =  h_discipactionhistory.DiscpActionId
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActionId"), DbType.Int32, objectValue)
		
		' Only Nothing becomes NULL; an empty string is stored as an empty string.
		If h_discipactionhistory.Remarks IsNot Nothing Then
			objectValue =  h_discipactionhistory.Remarks
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, objectValue)
		
		If h_discipactionhistory.CreatedBy IsNot Nothing Then
			objectValue =  h_discipactionhistory.CreatedBy
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
		
		If h_discipactionhistory.CreatedOn IsNot Nothing AndAlso h_discipactionhistory.CreatedOn.Value <> DateTime.MinValue Then
			objectValue =  h_discipactionhistory.CreatedOn
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
		
		If h_discipactionhistory.LastModifiedBy IsNot Nothing Then
			objectValue =  h_discipactionhistory.LastModifiedBy
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
		
		If h_discipactionhistory.LastModifiedOn IsNot Nothing AndAlso h_discipactionhistory.LastModifiedOn.Value <> DateTime.MinValue Then
			objectValue =  h_discipactionhistory.LastModifiedOn
		Else 
			objectValue = DBNull.Value
		End If 
		
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
		
		Try
		
			' With no transaction the Database object supplies its own connection. With a
			' transaction the command runs on that transaction's connection.
			If transaction Is Nothing Then
				DiscipActionHistoryId = CType(db.ExecuteScalar(dbCommand), Integer)
			Else
				DiscipActionHistoryId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
			End If
	
		Catch ex As Exception
			Throw ex

		Finally
			
			' The connection is closed only in the non-transaction case. A transaction's
			' connection belongs to the caller and must stay open for later commands and the
			' commit.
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

#Region "Update Methods"

	
	''' <summary>
	''' Overloads without criteria update the single row whose key equals the model's
	''' DiscipActionHistoryId.
	''' </summary>
	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory) As Integer
		Return Update(h_discipactionhistory, Nothing, Nothing, String.Empty)
	End Function
	
	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction) As Integer
		Return Update(h_discipactionhistory, Nothing, transaction, String.Empty)
	End Function
	
	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(h_discipactionhistory, Nothing, transaction, connectionStringName)
	End Function	


	''' <summary>
	''' With criteria, the text is placed after "where" as given, and the model's key is not used.
	''' Every matching row receives the same SET values.
	''' </summary>
	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal criteria As String) As Integer
		Return Update(h_discipactionhistory, criteria, Nothing, String.Empty)
	End Function

	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(h_discipactionhistory, criteria, Nothing, connectionStringName)
	End Function	

	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(h_discipactionhistory, criteria, transaction, String.Empty)
	End Function
	
	''' <summary>
	''' The full update sets only the columns whose model property is not Nothing, so a partly
	''' filled object changes only those columns. It returns the affected-row count from
	''' ExecuteNonQuery.
	''' </summary>
	Public Shared Function Update(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = new StringBuilder()

			
		' The SET list is built first, without the "update ... set" prefix. That way an empty
		' builder means no column has been added yet, which decides whether a comma is needed.
		If h_discipactionhistory.EmployeeId IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
		End If 
		
					
		If h_discipactionhistory.DiscpActDate IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("DiscpActDate = {0}", db.BuildParameterName("DiscpActDate"))
		End If 
		
					
		If h_discipactionhistory.DiscpActionId IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("DiscpActionId = {0}", db.BuildParameterName("DiscpActionId"))
		End If 
		
					
		If h_discipactionhistory.Remarks IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If 
		
					
		If h_discipactionhistory.CreatedBy IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If 
		
					
		If h_discipactionhistory.CreatedOn IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If 
		
					
		If h_discipactionhistory.LastModifiedBy IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If 
		
					
		If h_discipactionhistory.LastModifiedOn IsNot Nothing Then 
			If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then 
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If 
		
		' If every property is Nothing there is nothing to set, and 0 is returned without touching
		' the database. This 0 looks the same as an update that matched no rows.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		If String.IsNullOrEmpty(criteria) then
			sqlQuery.AppendFormat("  where  DiscipActionHistoryId = {0}", db.BuildParameterName("DiscipActionHistoryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		
		' The prefix is inserted at position 0 only after the emptiness checks above no longer
		' need the builder to start with the SET list.
		sqlQuery.Insert(0, "update h_DiscipActionHistory set ")

		
		dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		
        
		' Parameters are added under exactly the same Nothing checks as the SET clauses, so the
		' placeholders and parameters stay paired. Int32.MinValue is a sentinel: EmployeeId =
		' Int32.MinValue writes NULL, while Nothing leaves the column unchanged.
		If h_discipactionhistory.EmployeeId IsNot Nothing Then
			If h_discipactionhistory.EmployeeId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_discipactionhistory.EmployeeId)
			End If
		End If
        
		' DateTime.MinValue plays the same role for dates: it writes NULL, whereas Nothing skips
		' the column.
		If h_discipactionhistory.DiscpActDate IsNot Nothing Then
			If h_discipactionhistory.DiscpActDate.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActDate"), DbType.DateTime, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActDate"), DbType.DateTime, h_discipactionhistory.DiscpActDate)
			End If
		End If
        
		If h_discipactionhistory.DiscpActionId IsNot Nothing Then
			If h_discipactionhistory.DiscpActionId.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActionId"), DbType.Int32, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("DiscpActionId"), DbType.Int32, h_discipactionhistory.DiscpActionId)
			End If
		End If
        
		' Remarks has no sentinel, so this method can write an empty string but cannot set the
		' column to NULL.
		If h_discipactionhistory.Remarks IsNot Nothing Then
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, h_discipactionhistory.Remarks)
		End If
        
		If h_discipactionhistory.CreatedBy IsNot Nothing Then
			If h_discipactionhistory.CreatedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_discipactionhistory.CreatedBy)
			End If
		End If
        
		If h_discipactionhistory.CreatedOn IsNot Nothing Then
			If h_discipactionhistory.CreatedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_discipactionhistory.CreatedOn)
			End If
		End If
        
		If h_discipactionhistory.LastModifiedBy IsNot Nothing Then
			If h_discipactionhistory.LastModifiedBy.Value = Int32.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_discipactionhistory.LastModifiedBy)
			End If
		End If
        
		If h_discipactionhistory.LastModifiedOn IsNot Nothing Then
			If h_discipactionhistory.LastModifiedOn.Value = DateTime.MinValue Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else 
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_discipactionhistory.LastModifiedOn)
			End If
		End If
        
		' The key value is bound only when the where clause uses the key placeholder. With
		' criteria, the model's DiscipActionHistoryId is ignored.
		If String.IsNullOrEmpty(criteria) then
			db.AddInParameter(dbCommand, db.BuildParameterName("DiscipActionHistoryId"), DbType.Int32, h_discipactionhistory.DiscipActionHistoryId)
		End If
		
		
		Dim result As Integer
		Try
	
			If transaction Is Nothing Then
	    		' ExecuteNonQuery returns the number of rows changed. With criteria this can be
	    		' more than one, and with a missing key it is 0.
	    		result = db.ExecuteNonQuery(dbCommand)
			Else
				result = db.ExecuteNonQuery(dbCommand, transaction)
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
		Return result
		
    End Function
#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deleting by model uses only its DiscipActionHistoryId. The other properties are not read.
	''' </summary>
	Public Shared Function Delete(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory) As Integer
		Return Delete(h_discipactionhistory, Nothing, Nothing, String.Empty)
	End Function
	
	Public Shared Function Delete(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction) As Integer
		Return Delete(h_discipactionhistory, Nothing, transaction, String.Empty)
	End Function
	
	Public Shared Function Delete(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(h_discipactionhistory, Nothing, transaction, connectionStringName)
	End Function
	
	
	''' <summary>
	''' These overloads pass no model. The model is read only when criteria is empty, so they depend
	''' on the criteria string to pick the rows.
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
	''' The full delete removes either the keyed row or every row matching criteria, and returns the
	''' number of rows deleted.
	''' </summary>
	Public Shared Function Delete(ByVal h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		
        Dim dbCommand As DbCommand
		Dim sqlQuery As StringBuilder = new StringBuilder()
		
		sqlQuery.AppendFormat("delete from h_DiscipActionHistory")

		
		If String.IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where DiscipActionHistoryId =  {0}", db.BuildParameterName("DiscipActionHistoryId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		
		
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

		
		' Binding the key mirrors the where clause built above, so a parameter is added only when
		' its placeholder exists.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("DiscipActionHistoryId"), DbType.Int32, h_discipactionhistory.DiscipActionHistoryId)
		End If
		
		
        Try
	
			If transaction Is Nothing Then
	    		' The Finally block still runs after the count is obtained and before it reaches
	    		' the caller, so the connection is closed in the non-transaction case.
	    		Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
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
		
    End Function

#End Region

#Region "Retrieve Methods"


	''' <summary>
	''' Runs "select *", adding a where clause only for non-empty criteria, and maps the reader rows
	''' through BuildList. No match gives an empty list, not Nothing. This method takes no
	''' transaction.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.h_DiscipActionHistory)
		Dim sqlQuery As String = "select * from h_DiscipActionHistory"
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If
		
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dataReader As DbDataReader = Nothing
		
		' The reader is closed in Finally whether or not BuildList throws part way through.
		Try
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			If Not dataReader Is Nothing Then
				If Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End If
		End Try
		
	End Function
	
	''' <summary>
	''' With no criteria every row of the table is returned, using the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.h_DiscipActionHistory)
		Return Retrieve(String.Empty, String.Empty)
	End Function	
	
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.h_DiscipActionHistory)
		Return Retrieve(criteria, String.Empty)
	End Function	
	
	
	''' <summary>
	''' The integer key is formatted into criteria. For example, 42 becomes "DiscipActionHistoryId =
	''' 42". The first row is returned, or Nothing when no row matches.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal discipactionhistoryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.h_DiscipActionHistory
		Dim list As List(Of Pelravia.Bank.Model.h_DiscipActionHistory) = Retrieve(String.Format("DiscipActionHistoryId = {0}", discipactionhistoryid), connectionStringName)
		If list.Count = 0 Then
			Return Nothing
		End If
		Return list.Item(0)
	End Function
	
	Public Shared Function RetrieveByKey(ByVal discipactionhistoryid As Integer) As Pelravia.Bank.Model.h_DiscipActionHistory
		Return RetrieveByKey(discipactionhistoryid, String.Empty)
	End Function


	''' <summary>
	''' Columns are read by name, so the reader must expose all nine columns, which "select *" on
	''' this table provides. A NULL column skips its assignment and leaves the property at the value
	''' the model's constructor gave it.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.h_DiscipActionHistory)
		Dim list As List(Of Pelravia.Bank.Model.h_DiscipActionHistory) = new List(Of Pelravia.Bank.Model.h_DiscipActionHistory)()

		' A fresh object is created for each row, so every list entry is a separate instance.
		While dataReader.Read()
			Dim h_discipactionhistory As Pelravia.Bank.Model.h_DiscipActionHistory = new Pelravia.Bank.Model.h_DiscipActionHistory()
			
			If Not IsDBNull(dataReader("DiscipActionHistoryId")) Then
				h_discipactionhistory.DiscipActionHistoryId = CType(dataReader("DiscipActionHistoryId"), Integer)
			End If
			
			If Not IsDBNull(dataReader("EmployeeId")) Then
				h_discipactionhistory.EmployeeId = CType(dataReader("EmployeeId"), Integer)
			End If
			
			If Not IsDBNull(dataReader("DiscpActDate")) Then
				h_discipactionhistory.DiscpActDate = CType(dataReader("DiscpActDate"), Date)
			End If
			
			If Not IsDBNull(dataReader("DiscpActionId")) Then
				h_discipactionhistory.DiscpActionId = CType(dataReader("DiscpActionId"), Integer)
			End If
			
			If Not IsDBNull(dataReader("Remarks")) Then
				h_discipactionhistory.Remarks = CType(dataReader("Remarks"), String)
			End If
			
			If Not IsDBNull(dataReader("CreatedBy")) Then
				h_discipactionhistory.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If
			
			If Not IsDBNull(dataReader("CreatedOn")) Then
				h_discipactionhistory.CreatedOn = CType(dataReader("CreatedOn"), Date)
			End If
			
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				h_discipactionhistory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			End If
			
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				h_discipactionhistory.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
			End If
			
			list.Add(h_discipactionhistory)
		End While
			
		Return list

	End Function
#End Region

	#Region "Convert To"
	''' <summary>
	''' Maps a DataTable to model objects by reflection, matching each property name to a column of
	''' the same name. DataRow.Item throws if a property has no such column. An empty table returns
	''' Nothing, unlike Retrieve's empty list.
	''' </summary>
	Public Shared Function ToListOfObjects( ByVal dt As DataTable ) As List(Of Pelravia.Bank.Model.h_DiscipActionHistory)
		
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim h_discipactionhistoryList As List(Of Pelravia.Bank.Model.h_DiscipActionHistory) = new List(Of Pelravia.Bank.Model.h_DiscipActionHistory)()
		Dim h_discipactionhistoryObj As Pelravia.Bank.Model.h_DiscipActionHistory = new Pelravia.Bank.Model.h_DiscipActionHistory
    	Dim dr As DataRow
    	
    	' The property array is fetched once from a throwaway instance and reused for every row.
    	Dim lstProperties As System.Reflection.PropertyInfo() = h_discipactionhistoryObj.GetType().GetProperties()
		For i As Integer = 0 To dt.Rows.Count-1
			dr = dt.Rows(i)
			h_discipactionhistoryObj = new Pelravia.Bank.Model.h_DiscipActionHistory
        	For Each pi As System.Reflection.PropertyInfo In lstProperties
        		' DBNull becomes Nothing. Any other cell value is passed to SetValue as stored, so
        		' its runtime type must be assignable to the property's type.
        		If dr.Item(pi.Name) Is DBNull.Value Then
        			pi.SetValue(h_discipactionhistoryObj, Nothing, Nothing)
        		Else
        			pi.SetValue(h_discipactionhistoryObj, dr.Item(pi.Name) , Nothing)
        		End If
        	Next
			h_discipactionhistoryList.Add(h_discipactionhistoryObj)
		Next
		h_discipactionhistoryObj = Nothing
		lstProperties  = Nothing
		Return h_discipactionhistoryList
	End Function
	
	''' <summary>
	''' Builds a DataTable whose columns are the model's public properties, taken from the first
	''' item. An empty list returns Nothing rather than an empty table.
	''' </summary>
	Public Shared Function ToDataTable( ByVal h_discipactionhistoryList As List(Of Pelravia.Bank.Model.h_DiscipActionHistory) ) As DataTable
		
		If h_discipactionhistoryList.Count = 0 Then
			Return Nothing
		End If
		
		Dim lstProperties As System.Reflection.PropertyInfo() = h_discipactionhistoryList.Item( 0 ).GetType().GetProperties()
        Dim dt As DataTable = new DataTable
        For i As Integer = 0 To lstProperties.Length - 1
        	Dim objProperty As System.Reflection.PropertyInfo = lstProperties(i)
    	   	' DataColumn does not accept Nullable types, so the type name between the brackets is
    	   	' extracted. For example, "System.Nullable`1[System.Int32]" becomes "System.Int32",
    	   	' which Type.GetType resolves case-insensitively without throwing.
    	   	If objProperty.PropertyType.IsGenericType Then
	    		dt.Columns.Add(New DataColumn(objProperty.Name, Type.GetType(objProperty.PropertyType.ToString().Substring(objProperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
	        Else
	            dt.Columns.Add( New DataColumn( objProperty.Name , objProperty.PropertyType ) )
        	End If
        Next
        Dim dr As DataRow
        Dim o As Pelravia.Bank.Model.h_DiscipActionHistory
        For i As Integer = 0 To h_discipactionhistoryList.Count - 1
            o = h_discipactionhistoryList(i)
            ' Each item's properties are copied into one new row, in the same property order used
            ' to create the columns.
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In lstProperties
                ' Properties that are Nothing become DBNull, since a DataRow stores DBNull for a
                ' missing value.
                If pi.GetValue(o, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(o, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
 		dr  = Nothing		
		lstProperties  = Nothing
		Return dt 
    End Function
	#End Region

End Class
End Namespace
