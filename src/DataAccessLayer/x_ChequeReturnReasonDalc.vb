Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data access for the x_ChequeReturnReason table through Enterprise Library. The many
''' Insert, Update, Delete and Retrieve overloads only fill in defaults and forward to one full
''' overload each. That full overload resolves the database, builds parameterized SQL text and runs
''' it. An empty connectionStringName falls back to ConfigManager.ConnectionStringName, and a
''' Nothing transaction means the call runs on its own connection. BuildList, ToListOfObjects and
''' ToDataTable convert between rows and model objects by column or property name.
''' </summary>
Public Class x_ChequeReturnReasonDalc
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Overloads without a ByRef id pass a throwaway local, so the generated key is discarded; use
	''' an overload that takes ChequeReturnReasonId to receive it.
	''' </summary>
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason)
	
		Dim chequereturnreasonid As Integer = 0 
		Insert(x_chequereturnreason, Nothing, String.Empty, chequereturnreasonid)
	
	End Sub
	
	
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal connectionStringName As String)
	
		Dim chequereturnreasonid As Integer = 0 
		Insert(x_chequereturnreason, Nothing, connectionStringName, chequereturnreasonid)
	
	End Sub
		
	
	''' <summary>
	''' The caller's variable receives the key produced by the insert, because the ByRef argument is
	''' passed straight through to the full overload.
	''' </summary>
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByRef ChequeReturnReasonId As Integer)
	
		Insert(x_chequereturnreason, Nothing, String.Empty, ChequeReturnReasonId)
	
	End Sub
	
	
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal connectionStringName As String, ByRef ChequeReturnReasonId As Integer)
	
		Insert(x_chequereturnreason, Nothing, connectionStringName, ChequeReturnReasonId)
	
	End Sub
	
	
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction, ByRef ChequeReturnReasonId As Integer)
	
		Insert(x_chequereturnreason, transaction, String.Empty, ChequeReturnReasonId)
	
	End Sub


	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
	
		Dim chequereturnreasonid As Integer = 0 
		Insert(x_chequereturnreason, transaction, connectionStringName, chequereturnreasonid)
	
	End Sub
	
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction)
	
		Dim chequereturnreasonid As Integer = 0 
		Insert(x_chequereturnreason, transaction, String.Empty, chequereturnreasonid)
	
	End Sub
	
	''' <summary>
	''' Full insert: writes Code, Reason, the audit columns and Param1, never ChequeReturnReasonId,
	''' which the table generates, and returns the new key through the ByRef argument. A field that
	''' is Nothing, or a date equal to DateTime.MinValue, is sent as NULL rather than skipped, so
	''' every column is named in the statement. The model object's own ChequeReturnReasonId is not
	''' updated.
	''' </summary>
	Public Shared Sub Insert(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChequeReturnReasonId As Integer)
	
		Dim sbSql As StringBuilder
		
		Dim database As Database
		' Same resolution rule as in Update, Delete and Retrieve: an empty name or Nothing uses
		' the configured default, and any other value must name a configured connection string.
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		sbSql = New StringBuilder()
		sbSql.Append("insert into x_ChequeReturnReason(")
		sbSql.Append("[Code], [Reason], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Param1]")
		sbSql.Append(") values( ")
		sbSql.AppendFormat("{0}", database.BuildParameterName("Code"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("Reason"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
		sbSql.AppendFormat(", {0}", database.BuildParameterName("Param1"))
		sbSql.Append(")")
		' Putting scope_identity in the same batch makes ExecuteScalar return the identity value
		' generated by this insert; CInt then turns that numeric result into the Integer key.
		sbSql.Append(" select scope_identity()")

		Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbSql.ToString())
		Dim dbParam As Object
		' Parameters are added under the same BuildParameterName names used in the SQL text, so
		' the provider prefix (for example @Code on SQL Server) matches on both sides.
		If Not x_chequereturnreason.Code Is Nothing Then
			dbParam = x_chequereturnreason.Code
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, dbParam)
		If Not x_chequereturnreason.Reason Is Nothing Then
			dbParam = x_chequereturnreason.Reason
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Reason"), DbType.String, dbParam)
		If x_chequereturnreason.CreatedBy.HasValue Then
			dbParam = x_chequereturnreason.CreatedBy
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, dbParam)
		' DateTime.MinValue counts as "no date" here, so it is stored as NULL; CreatedBy and
		' LastModifiedBy have no such sentinel in this method and are written as given.
		If x_chequereturnreason.CreatedOn.HasValue AndAlso x_chequereturnreason.CreatedOn.Value <> DateTime.MinValue Then
			dbParam = x_chequereturnreason.CreatedOn
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam)
		If x_chequereturnreason.LastModifiedBy.HasValue Then
			dbParam = x_chequereturnreason.LastModifiedBy
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam)
		If x_chequereturnreason.LastModifiedOn.HasValue AndAlso x_chequereturnreason.LastModifiedOn.Value <> DateTime.MinValue Then
			dbParam = x_chequereturnreason.LastModifiedOn
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam)
		If Not x_chequereturnreason.Param1 Is Nothing Then
			dbParam = x_chequereturnreason.Param1
		Else
			dbParam = DBNull.Value
		End If
		database.AddInParameter(dbCommand, database.BuildParameterName("Param1"), DbType.String, dbParam)

		' An exception from the insert is rethrown as the same exception object; the Finally block
		' only adds cleanup.
		Try
			If transaction Is Nothing Then
				ChequeReturnReasonId = CInt(database.ExecuteScalar(dbCommand))
			Else
				ChequeReturnReasonId = CInt(database.ExecuteScalar(dbCommand, transaction))
			End If
       
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this call obtained is closed; with a caller's transaction the
			' connection belongs to that transaction and must stay open until the caller commits
			' or rolls back.
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
		
	End Sub
	
	
	''' <summary>
	''' All Update overloads return the affected row count from the full overload; those without
	''' criteria target the row whose ChequeReturnReasonId matches the object.
	''' </summary>
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason) As Integer
		Return Update(x_chequereturnreason,  Nothing, Nothing, String.Empty )
	End Function
	
	
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction) As Integer
		Return Update(x_chequereturnreason,  Nothing, transaction, String.Empty )
	End Function

	
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(x_chequereturnreason,  Nothing, transaction, connectionStringName )
	End Function
	
	
	''' <summary>
	''' With criteria, the given text becomes the where clause and the object's ChequeReturnReasonId
	''' is not used, so one call can set the same values on many rows.
	''' </summary>
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal criteria As String) As Integer 
		Return Update(x_chequereturnreason, criteria,  Nothing, String.Empty )
	End Function
	
	
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal criteria As String, ByVal connectionStringName As String) As Integer 
		Return Update(x_chequereturnreason, criteria,  Nothing, connectionStringName )
	End Function

	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer 
		Return Update(x_chequereturnreason, criteria, transaction, String.Empty)
	End Function

	
	''' <summary>
	''' Full update: only fields that hold a value are written, so Nothing means "leave this column
	''' as it is", not "set it to NULL". To clear a column, set an Integer field to Integer.MinValue
	''' or a date to DateTime.MinValue; these are sent as NULL. String fields have no such sentinel
	''' here.
	''' </summary>
	Public Shared Function Update(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer 

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' The set list is built first without the "update ... set" prefix, so an empty builder
		' means no field was chosen yet and each comma check works by testing for emptiness.
		Dim sbSql = New StringBuilder()
		If Not x_chequereturnreason.Code Is Nothing Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("Code = {0}", database.BuildParameterName("Code"))
		End If

		If Not x_chequereturnreason.Reason Is Nothing Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("Reason = {0}", database.BuildParameterName("Reason"))
		End If

		If x_chequereturnreason.CreatedBy.HasValue Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
		End If

		If x_chequereturnreason.CreatedOn.HasValue Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
		End If

		If x_chequereturnreason.LastModifiedBy.HasValue Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
		End If

		If x_chequereturnreason.LastModifiedOn.HasValue Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
		End If

		If Not x_chequereturnreason.Param1 Is Nothing Then 
			If Not String.IsNullOrEmpty(sbSql.ToString()) Then
				sbSql.Append(", ")
			End If

			sbSql.AppendFormat("Param1 = {0}", database.BuildParameterName("Param1"))
		End If

		' With no field to write there is no valid statement, so 0 is returned without opening a
		' connection.
		If sbSql.Length = 0 Then
			Return 0
		End If

		' Example: Code = "R1" and LastModifiedOn set, other fields Nothing, no criteria, on SQL
		' Server gives "update x_ChequeReturnReason set Code = @Code, LastModifiedOn =
		' @LastModifiedOn  where ChequeReturnReasonId = @ChequeReturnReasonId". Criteria text is
		' appended as given, not as a parameter.
		If String.IsNullOrEmpty(criteria) Then
			sbSql.AppendFormat("  where  ChequeReturnReasonId = {0}", database.BuildParameterName("ChequeReturnReasonId"))
		Else
			sbSql.AppendFormat(" where {0}", criteria)	
		End If
		
		' The prefix is inserted at position 0 only after the emptiness check above has passed.
		sbSql.Insert(0, "update x_ChequeReturnReason set ")

		Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbSql.ToString())
		' Parameter additions repeat the exact conditions of the set list, so each placeholder in
		' the text gets exactly one parameter; a change to one list needs the same change to the
		' other.
		If Not x_chequereturnreason.Code Is Nothing Then 
			database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, x_chequereturnreason.Code)
		End If
		If Not x_chequereturnreason.Reason Is Nothing Then 
			database.AddInParameter(dbCommand, database.BuildParameterName("Reason"), DbType.String, x_chequereturnreason.Reason)
		End If
		' Integer.MinValue is the sentinel for NULL; any other value, including 0 or negatives, is
		' written as is.
		If x_chequereturnreason.CreatedBy.HasValue Then
			If x_chequereturnreason.CreatedBy.Value = Integer.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, x_chequereturnreason.CreatedBy)
			End If
		End If
		If x_chequereturnreason.CreatedOn.HasValue Then
			If x_chequereturnreason.CreatedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_chequereturnreason.CreatedOn)
			End If
		End If
		If x_chequereturnreason.LastModifiedBy.HasValue Then
			If x_chequereturnreason.LastModifiedBy.Value = Integer.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chequereturnreason.LastModifiedBy)
			End If
		End If
		If x_chequereturnreason.LastModifiedOn.HasValue Then
			If x_chequereturnreason.LastModifiedOn.Value = DateTime.MinValue Then
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chequereturnreason.LastModifiedOn)
			End If
		End If
		If Not x_chequereturnreason.Param1 Is Nothing Then 
			database.AddInParameter(dbCommand, database.BuildParameterName("Param1"), DbType.String, x_chequereturnreason.Param1)
		End If
		' The key parameter exists only when the default where clause references it; with caller
		' criteria it is not added.
		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, x_chequereturnreason.ChequeReturnReasonId)
		End If

		' Same ownership rule as Insert: the connection is closed here only when no transaction
		' was passed.
		Try
			If transaction Is Nothing Then
				Return database.ExecuteNonQuery(dbCommand)
			Else 
				Return database.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

	End Function

	
	Public Shared Function Delete(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason) As Integer
		Return Delete(x_chequereturnreason, Nothing, Nothing, String.Empty)
	End Function
	
	
	Public Shared Function Delete(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction) As Integer
		Return Delete(x_chequereturnreason, Nothing, transaction, String.Empty)
	End Function
	
	Public Shared Function Delete(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(x_chequereturnreason, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Criteria-only deletes pass Nothing for the object, which works because the object is read
	''' only when criteria is empty.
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
	''' Full delete: with empty criteria it removes the row whose key equals the object's
	''' ChequeReturnReasonId, so the object must not be Nothing then. Otherwise the criteria text is
	''' appended verbatim after "where" and may match any number of rows. Returns the affected row
	''' count.
	''' </summary>
	Public Shared Function Delete(ByVal x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim sbSql As New StringBuilder()
		sbSql.AppendFormat("delete from x_ChequeReturnReason")
        If String.IsNullOrEmpty(criteria) Then
			sbSql.AppendFormat(" where ChequeReturnReasonId =  {0}", database.BuildParameterName("ChequeReturnReasonId"))
		Else
			sbSql.AppendFormat(" where {0}", criteria)	
		End If

		Dim dbCommand As DbCommand = database.GetSqlStringCommand(sbSql.ToString())
		' Adds the key parameter only for the default where clause, matching the placeholder built
		' above.
		If String.IsNullOrEmpty(criteria) Then
			database.AddInParameter(dbCommand, database.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, x_chequereturnreason.ChequeReturnReasonId)
		End If

		Try
			If transaction Is Nothing Then
				Return database.ExecuteNonQuery(dbCommand)
			Else 
				Return database.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing Then
				If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If	
		End Try
		
	End Function
	
	
	''' <summary>
	''' Empty criteria returns every row; otherwise the text is appended after "where" as given.
	''' Each row read becomes one object through BuildList, so the list may be empty but is not
	''' Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)
       
		Dim sql As String = "select * from x_ChequeReturnReason"
        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " + criteria
        End If

        Dim database As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			database = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
        
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = database.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether BuildList succeeds or throws; BuildList has already
            ' read every row before the Return hands back the list.
            If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
        
	End Function
   
	
	Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)
		Return Retrieve(String.Empty, String.Empty)
	End Function
	
	
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)
		Return Retrieve(criteria, String.Empty)
	End Function
	
	
	''' <summary>
	''' Example: key 7 builds the criteria "ChequeReturnReasonId = 7". No match gives Nothing, and
	''' if several rows matched, only the first would be returned.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal chequereturnreasonid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_ChequeReturnReason
		
		Dim x_chequereturnreasonList As List(Of Pelravia.Bank.Model.x_ChequeReturnReason) = Retrieve(String.Format("ChequeReturnReasonId = {0}", chequereturnreasonid), connectionStringName)
		If x_chequereturnreasonList.Count = 0 Then
			Return Nothing
		Else
			Return x_chequereturnreasonList(0)
		End If
	
	End Function
	
	
	Public Shared Function RetrieveByKey(ByVal chequereturnreasonid As Integer) As Pelravia.Bank.Model.x_ChequeReturnReason
		Return RetrieveByKey(chequereturnreasonid, String.Empty)
	End Function

	
	
	''' <summary>
	''' Maps each row by column name, so the result must contain all eight named columns. A DBNull
	''' column leaves the matching property at its default, which is Nothing for every property of
	''' the model.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)
		Dim x_chequereturnreasonList As List (Of Pelravia.Bank.Model.x_ChequeReturnReason) = New List(Of Pelravia.Bank.Model.x_ChequeReturnReason)()
		Dim x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason
		Do While dataReader.Read()
			x_chequereturnreason = New Pelravia.Bank.Model.x_ChequeReturnReason()
			If Not IsDBNull(dataReader("ChequeReturnReasonId")) Then x_chequereturnreason.ChequeReturnReasonId = CType(dataReader("ChequeReturnReasonId"), Integer)
			If Not IsDBNull(dataReader("Code")) Then x_chequereturnreason.Code = CType(dataReader("Code"), String)
			If Not IsDBNull(dataReader("Reason")) Then x_chequereturnreason.Reason = CType(dataReader("Reason"), String)
			If Not IsDBNull(dataReader("CreatedBy")) Then x_chequereturnreason.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			If Not IsDBNull(dataReader("CreatedOn")) Then x_chequereturnreason.CreatedOn = CType(dataReader("CreatedOn"), Date)
			If Not IsDBNull(dataReader("LastModifiedBy")) Then x_chequereturnreason.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			If Not IsDBNull(dataReader("LastModifiedOn")) Then x_chequereturnreason.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
			If Not IsDBNull(dataReader("Param1")) Then x_chequereturnreason.Param1 = CType(dataReader("Param1"), String)
			x_chequereturnreasonList.Add(x_chequereturnreason)
		Loop
		Return x_chequereturnreasonList
	End Function


	
	''' <summary>
	''' Reflection-based mapping: each public property of the model is read from the DataRow column
	''' of the same name. The table must have a column for every property, and each value must be
	''' assignable to that property's type. An empty table gives Nothing rather than an empty list.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		
		Dim dr As DataRow
		Dim x_chequereturnreasonList As List (Of Pelravia.Bank.Model.x_ChequeReturnReason) = New List(Of Pelravia.Bank.Model.x_ChequeReturnReason)()
		Dim x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason
		x_chequereturnreason = New Pelravia.Bank.Model.x_ChequeReturnReason()
		Dim properties() As System.Reflection.PropertyInfo = x_chequereturnreason.GetType().GetProperties()
		Dim i As Integer = 0
		Dim p As System.Reflection.PropertyInfo
		
		Do While i < dt.Rows.Count
			dr = dt.Rows(i)
			x_chequereturnreason = New Pelravia.Bank.Model.x_ChequeReturnReason()
			For Each p In properties
				' DBNull cannot be assigned to these properties, so it is turned into Nothing
				' first.
				If dr(p.Name) Is DBNull.Value Then
					p.SetValue(x_chequereturnreason, Nothing, Nothing)
				Else
					p.SetValue(x_chequereturnreason, dr(p.Name), Nothing)
				End If
			Next
			x_chequereturnreasonList.Add(x_chequereturnreason)
			i = i + 1
		Loop
		x_chequereturnreason = Nothing
		properties = Nothing
		Return x_chequereturnreasonList
			
	End Function
	
	
	''' <summary>
	''' Reverse of ToListOfObjects: one column per public property and one row per object, with
	''' Nothing stored as DBNull. An empty list gives Nothing, and the properties are taken from the
	''' first item's runtime type.
	''' </summary>
	Public Shared Function ToDataTable(ByVal x_chequereturnreasonList As List(Of Pelravia.Bank.Model.x_ChequeReturnReason)) As DataTable
		If x_chequereturnreasonList.Count = 0 Then
			Return Nothing
		End If
		
		Dim dr As DataRow

		Dim properties() As System.Reflection.PropertyInfo = x_chequereturnreasonList(0).GetType().GetProperties()
		Dim dataTable As DataTable = New DataTable()
		Dim i As Integer = 0
		For Each p In properties
			If p.PropertyType.IsGenericType Then
				' A DataColumn cannot have a Nullable type, so the type argument is taken from the
				' type name. Example: Nullable(Of Integer) prints as
				' "System.Nullable`1[System.Int32]"; the text from "[" with the brackets removed
				' is "System.Int32", which Type.GetType resolves case-insensitively without
				' throwing.
				dataTable.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dataTable.Columns.Add(New DataColumn(p.Name, p.PropertyType))
			End If
		Next
		i = 0
		Do While i < x_chequereturnreasonList.Count
			Dim x_chequereturnreason As Pelravia.Bank.Model.x_ChequeReturnReason = x_chequereturnreasonList(i)
			dr = dataTable.NewRow()
			For Each p In properties
				' A Nothing result, such as an unset Nullable or a Nothing string, becomes DBNull
				' in the row.
				If p.GetValue(x_chequereturnreason, Nothing) Is Nothing Then
					dr(p.Name) = DBNull.Value
				Else
					dr(p.Name) = p.GetValue(x_chequereturnreason, Nothing)
				End If
			Next
			dataTable.Rows.Add(dr)
			i = i + 1
		Loop
		dr = Nothing
		properties = Nothing
		Return dataTable
					 
	End Function
	
End Class
End Namespace
