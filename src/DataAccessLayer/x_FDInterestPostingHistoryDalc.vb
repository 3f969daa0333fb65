Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Maps x_FDInterestPostingHistory objects to and from the x_FDInterestPostingHistory table,
	''' using parameterised SQL run through the Enterprise Library Database class. Each public
	''' overload passes its arguments to one worker per operation (Insert, Update, Delete,
	''' Retrieve). That worker picks a database from a connection string name, falling back to
	''' ConfigManager.ConnectionStringName when the name is empty, then builds the command and runs
	''' it either alone or inside the caller's DbTransaction. Reads go from Retrieve to
	''' ExecuteReader to BuildList, and RetrieveByKey is built on Retrieve. ToListOfObjects and
	''' ToDataTable convert between entity lists and DataTables by reflection and never touch the
	''' database. No state is kept between calls; every call creates its own Database instance.
	''' </summary>
	Public Class x_FDInterestPostingHistoryDalc
#Region "INSERT Method"
		''' <summary>
		''' Insert Method which executes insert command of DataAccessLayer.	
		''' </summary>
		''' <remarks>DataAccessLayer Insert Object can be used only through this method </remarks>
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory)

			' Uses the default connection and no transaction; the 0 passed for the ByRef id only
			' fills the slot, so the new key is not returned to the caller.
			Insert(x_fdinterestpostinghistory, Nothing, String.Empty, 0)

		End Sub 
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, connectionStringName As String)

			' Same as the simplest overload but against the named connection; the generated key is
			' discarded.
			Insert(x_fdinterestpostinghistory, Nothing, connectionStringName, 0)

		End Sub 
		
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, ByRef FDInterestPostingHistoryId as Integer)

			' Passing the caller's variable ByRef is what lets the worker write the new identity
			' back into it.
			Insert(x_fdinterestpostinghistory, Nothing, String.Empty,FDInterestPostingHistoryId)

		End Sub 
		
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, connectionStringName As String,ByRef FDInterestPostingHistoryId as Integer)

			Insert(x_fdinterestpostinghistory, Nothing, connectionStringName,FDInterestPostingHistoryId)

		End Sub 
		''' <summary>
		''' Runs inside the caller's transaction on the default connection and hands the new key
		''' back through FDInterestPostingHistoryId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory,transaction As DbTransaction,ByRef FDInterestPostingHistoryId as Integer)

			Insert(x_fdinterestpostinghistory, transaction, String.Empty,FDInterestPostingHistoryId )

		End Sub 	   
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory,transaction As DbTransaction, connectionStringName As String)
				' The literal 0 is a throwaway ByRef target, so the identity produced by this
				' insert is not visible to the caller.
				Insert(x_fdinterestpostinghistory, transaction,connectionStringName,0)
		End Sub 
		
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory,transaction As DbTransaction)
				Insert(x_fdinterestpostinghistory, transaction, String.Empty,0)
		End Sub 

		''' <summary>
		''' Worker for every Insert overload: it builds a single INSERT for all eleven data columns,
		''' binds each value, executes it and writes the new row's identity into
		''' FDInterestPostingHistoryId.
		''' </summary>
		Public Shared Sub Insert(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, transaction As DbTransaction, connectionStringName As String,ByRef FDInterestPostingHistoryId as Integer)
			
			Dim db As Database
			' Nothing and String.Empty both fall back to the configured default connection string
			' name, which is why the overloads pass String.Empty.
			If String.IsNullOrEmpty(connectionStringName) Then 
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			' The column list and the placeholder list must stay in the same order, because SQL
			' matches values to columns by position, not by name.
			Dim insertCommand As StringBuilder = new StringBuilder()

			insertCommand.Append("insert into x_FDInterestPostingHistory(")
			insertCommand.Append("[DepositSchemeId], [AccountHeadId], [FromDate], [ToDate], [CalculationDate], [PostingDate], [Posted], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			insertCommand.Append(") values( ")
			insertCommand.AppendFormat("{0}", db.BuildParameterName("DepositSchemeId") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("CalculationDate") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("PostingDate") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("Posted") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy") )
			insertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn") )
			insertCommand.Append(")")
			' Appending scope_identity after the insert makes the batch return the identity
			' generated by this statement, so ExecuteScalar can read the new key without a second
			' query.
			insertCommand.Append(" select scope_identity()")
			' On SQL Server, BuildParameterName prefixes each name with @, giving for example
			' values( @DepositSchemeId, @AccountHeadId, ... ) followed by select scope_identity().
			dbCommand = db.GetSqlStringCommand(insertCommand.ToString()) 
			Dim tmpObj As Object
			  
			' Integer and Boolean columns become DBNull only when the property is Nothing; unlike
			' Update, Int32.MinValue is inserted as an ordinary number here.
			If x_fdinterestpostinghistory.DepositSchemeId  IsNot Nothing Then
				tmpObj = x_fdinterestpostinghistory.DepositSchemeId
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, tmpObj)


			If x_fdinterestpostinghistory.AccountHeadId  IsNot Nothing Then
				tmpObj = x_fdinterestpostinghistory.AccountHeadId
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, tmpObj)


			' Date columns treat DateTime.MinValue as "no value", so a date left at MinValue is
			' stored as NULL rather than as that date.
			If x_fdinterestpostinghistory.FromDate  IsNot Nothing AndAlso x_fdinterestpostinghistory.FromDate.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.FromDate
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, tmpObj)


			If x_fdinterestpostinghistory.ToDate  IsNot Nothing AndAlso x_fdinterestpostinghistory.ToDate.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.ToDate
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, tmpObj)


			If x_fdinterestpostinghistory.CalculationDate  IsNot Nothing AndAlso x_fdinterestpostinghistory.CalculationDate.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.CalculationDate
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CalculationDate"), DbType.DateTime, tmpObj)


			If x_fdinterestpostinghistory.PostingDate  IsNot Nothing AndAlso x_fdinterestpostinghistory.PostingDate.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.PostingDate
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("PostingDate"), DbType.DateTime, tmpObj)


			' Posted has no sentinel value; only Nothing maps to NULL.
			If x_fdinterestpostinghistory.Posted  IsNot Nothing Then
				tmpObj = x_fdinterestpostinghistory.Posted
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Posted"), DbType.Boolean, tmpObj)


			If x_fdinterestpostinghistory.CreatedBy  IsNot Nothing Then
				tmpObj = x_fdinterestpostinghistory.CreatedBy
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObj)


			If x_fdinterestpostinghistory.CreatedOn  IsNot Nothing AndAlso x_fdinterestpostinghistory.CreatedOn.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.CreatedOn
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObj)


			If x_fdinterestpostinghistory.LastModifiedBy  IsNot Nothing Then
				tmpObj = x_fdinterestpostinghistory.LastModifiedBy
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObj)


			If x_fdinterestpostinghistory.LastModifiedOn  IsNot Nothing AndAlso x_fdinterestpostinghistory.LastModifiedOn.Value <> DateTime.MinValue Then
				tmpObj = x_fdinterestpostinghistory.LastModifiedOn
			Else
				tmpObj = (DBNull.Value)
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObj)

			' With no transaction the Database object supplies and manages its own connection;
			' with a transaction the command runs on that transaction's connection.
			Try
				If transaction Is Nothing Then
					 ' ExecuteScalar returns the first column of the first row, here the
					 ' scope_identity value, which is converted to Integer when assigned to the
					 ' ByRef id.
					 FDInterestPostingHistoryId =db.ExecuteScalar(dbCommand)
				Else
					FDInterestPostingHistoryId =db.ExecuteScalar(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given; a transaction's
				' connection belongs to the caller and must stay open until it commits or rolls
				' back.
				Dim shouldCloseConnection As Boolean = FALSE
				If transaction Is Nothing AndAlso _
				   Not dbCommand.Connection Is Nothing AndAlso _
				   dbCommand.Connection.State = ConnectionState.Open Then
				   shouldCloseConnection = True
				End If

				If shouldCloseConnection Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub
#End Region

#Region "UPDATE Method"
		''' <summary>
		''' Update Method which executes update command of DataAccessLayer.	
		''' </summary>
		''' <remarks>DataAccessLayer Update Object can be used only through this method </remarks>
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory) As Integer

			' Updates by primary key: with empty criteria the worker matches on the entity's
			' FDInterestPostingHistoryId.
			Return Update(x_fdinterestpostinghistory, Nothing, Nothing, string.Empty )

		End Function
		
   
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory , transaction As DbTransaction) As Integer

			' Keyed update inside the caller's transaction on the default connection.
			Return Update(x_fdinterestpostinghistory, Nothing, transaction, String.Empty)

		End Function
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory , transaction As DbTransaction, connectionStringName As String) As Integer

			Return Update(x_fdinterestpostinghistory, Nothing, transaction, connectionStringName)

		End Function
		''' <summary>
		''' The criteria string is used verbatim as the WHERE clause, so it can touch many rows; the
		''' entity's own key is then neither used nor bound.
		''' </summary>
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory , criteria As String) As Integer

			Return Update(x_fdinterestpostinghistory, criteria, Nothing, String.Empty)

		End Function

		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, criteria As String, connectionStringName As String) As Integer
			Return Update(x_fdinterestpostinghistory, criteria, Nothing, connectionStringName)
		End Function
  
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory , criteria As String , transaction As DbTransaction) As Integer

			Return Update(x_fdinterestpostinghistory, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' Worker for every Update overload: it sets only the columns whose property is not
		''' Nothing, adds either a key match or the caller's criteria as the WHERE clause, and
		''' returns the number of rows affected.
		''' </summary>
		Public Shared Function Update(ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory , criteria As String , transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then 
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If


			Dim dbCommand As DbCommand
			' Despite its name, this builder collects the SET list first; the WHERE clause is
			' appended later and "update ... set " is inserted at the front last.
			Dim whereSql As StringBuilder = new StringBuilder() 
			' A property left as Nothing is skipped, so that column keeps its stored value; the
			' separator is added only once an earlier column has already been written.
			If ( Not x_fdinterestpostinghistory.DepositSchemeId Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("DepositSchemeId = {0}", db.BuildParameterName("DepositSchemeId")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.AccountHeadId Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.FromDate Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.ToDate Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.CalculationDate Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("CalculationDate = {0}", db.BuildParameterName("CalculationDate")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.PostingDate Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("PostingDate = {0}", db.BuildParameterName("PostingDate")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.Posted Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("Posted = {0}", db.BuildParameterName("Posted")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.CreatedBy Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.CreatedOn Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.LastModifiedBy Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")  ) 
			End If

			If ( Not x_fdinterestpostinghistory.LastModifiedOn Is Nothing ) Then 
				If Not String.IsNullOrEmpty(whereSql.ToString()) Then
					whereSql.Append(", ")
				End If
				whereSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")  ) 
			End If

			' If every property is Nothing there is nothing to set, so no SQL is built and 0 is
			' returned without opening a connection.
			If whereSql.Length = 0 Then
				Return 0
			End If

			' With empty criteria the row is chosen by primary key and a matching parameter is
			' bound further down.
			If String.IsNullOrEmpty(criteria) Then
				whereSql.AppendFormat("  where  FDInterestPostingHistoryId = {0}", db.BuildParameterName("FDInterestPostingHistoryId") )
			Else
				' Caller-supplied criteria are spliced in as raw SQL text, so any values inside
				' them must already be valid SQL literals.
				whereSql.AppendFormat(" where {0}", criteria)
			End If

			' Example: with only PostingDate and Posted set on SQL Server, the final text is
			' "update x_FDInterestPostingHistory set PostingDate = @PostingDate, Posted = @Posted
			' where  FDInterestPostingHistoryId = @FDInterestPostingHistoryId".
			whereSql.Insert(0, "update x_FDInterestPostingHistory set ")
			dbCommand = db.GetSqlStringCommand(whereSql.ToString())  
  
			' The parameter conditions here must match the SET-list conditions above exactly; a
			' placeholder without a bound parameter, or the other way round, makes the command
			' fail.
			If Not x_fdinterestpostinghistory.DepositSchemeId  Is Nothing Then 
				' In Update, Int32.MinValue in an integer property means "set this column to
				' NULL", because Nothing already means "leave it unchanged".
				If Not x_fdinterestpostinghistory.DepositSchemeId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("DepositSchemeId"), DbType.Int32, x_fdinterestpostinghistory.DepositSchemeId)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("DepositSchemeId"), DbType.Int32, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.AccountHeadId  Is Nothing Then 
				If Not x_fdinterestpostinghistory.AccountHeadId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("AccountHeadId"), DbType.Int32, x_fdinterestpostinghistory.AccountHeadId)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				End If	
			End If
				  
			' Likewise DateTime.MinValue writes NULL into a date column, while Nothing leaves it
			' out of the statement.
			If Not x_fdinterestpostinghistory.FromDate  Is Nothing Then 
				If Not x_fdinterestpostinghistory.FromDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("FromDate"), DbType.DateTime, x_fdinterestpostinghistory.FromDate)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.ToDate  Is Nothing Then 
				If Not x_fdinterestpostinghistory.ToDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("ToDate"), DbType.DateTime, x_fdinterestpostinghistory.ToDate)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.CalculationDate  Is Nothing Then 
				If Not x_fdinterestpostinghistory.CalculationDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("CalculationDate"), DbType.DateTime, x_fdinterestpostinghistory.CalculationDate)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("CalculationDate"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.PostingDate  Is Nothing Then 
				If Not x_fdinterestpostinghistory.PostingDate.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("PostingDate"), DbType.DateTime, x_fdinterestpostinghistory.PostingDate)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("PostingDate"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			' Posted is bound as given, because a Boolean has no sentinel for NULL.
			If Not x_fdinterestpostinghistory.Posted  Is Nothing Then 
				db.AddInParameter(dbCommand,db.BuildParameterName("Posted"), DbType.Boolean, x_fdinterestpostinghistory.Posted)
			End If
				  
			If Not x_fdinterestpostinghistory.CreatedBy  Is Nothing Then 
				If Not x_fdinterestpostinghistory.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("CreatedBy"), DbType.Int32, x_fdinterestpostinghistory.CreatedBy)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.CreatedOn  Is Nothing Then 
				If Not x_fdinterestpostinghistory.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("CreatedOn"), DbType.DateTime, x_fdinterestpostinghistory.CreatedOn)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.LastModifiedBy  Is Nothing Then 
				If Not x_fdinterestpostinghistory.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_fdinterestpostinghistory.LastModifiedBy)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				End If	
			End If
				  
			If Not x_fdinterestpostinghistory.LastModifiedOn  Is Nothing Then 
				If Not x_fdinterestpostinghistory.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand,db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_fdinterestpostinghistory.LastModifiedOn)
				Else
					   db.AddInParameter(dbCommand,db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				End If	
			End If
				  
			' The key parameter is bound only in the keyed form, matching the WHERE text chosen
			' earlier.
			If String.IsNullOrEmpty(criteria ) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FDInterestPostingHistoryId"), DbType.Int32, x_fdinterestpostinghistory.FDInterestPostingHistoryId )
			End If
			Dim rowsAffected As Int32
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

			Catch ex As Exception
				Throw ex
			Finally
				' As in Insert, the connection is closed here only when no caller transaction owns
				' it.
				Dim shouldCloseConnection As Boolean = FALSE
				If transaction Is Nothing AndAlso _
				   Not dbCommand.Connection Is Nothing AndAlso _
				   dbCommand.Connection.State = ConnectionState.Open Then
				   shouldCloseConnection = True
				End If

				If shouldCloseConnection Then
					dbCommand.Connection.Close()
				End If
			End Try

			' Rows matched by the WHERE clause; 0 means no row had that key or matched the
			' criteria.
			Return rowsAffected

		End Function
#End Region
#Region "Delete Methods"
		''' <summary>
		''' Deletes the single row whose key equals the entity's FDInterestPostingHistoryId.
		''' </summary>
		Public Shared Function Delete ( ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory) As Integer
			Return Delete(x_fdinterestpostinghistory, Nothing, Nothing, String.Empty)
		End Function

	
		Public Shared Function Delete ( ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory ,transaction As DbTransaction) As Integer

			Return Delete(x_fdinterestpostinghistory, Nothing, transaction, String.Empty)

		End Function

		Public Shared Function Delete ( ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory ,transaction As DbTransaction, connectionStringName As String) As Integer
			Return Delete(x_fdinterestpostinghistory, Nothing, transaction,connectionStringName)
		End Function
  
		''' <summary>
		''' Deletes every row matching the raw criteria; no entity is needed, so Nothing is passed
		''' for it.
		''' </summary>
		Public Shared Function Delete ( ByVal criteria As String) As Integer

			Return Delete(Nothing, criteria, Nothing, String.Empty)

		End Function


		Public Shared Function Delete ( ByVal criteria As String, connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing,connectionStringName)
		End Function
   
		Public Shared Function Delete ( ByVal criteria As String , transaction As DbTransaction ) As Integer

			Return Delete(Nothing, criteria, transaction, String.Empty)

		End Function


		''' <summary>
		''' Worker for every Delete overload: when criteria is empty the entity must be non-null,
		''' because its key supplies the only parameter.
		''' </summary>
		Public Shared Function Delete ( ByVal x_fdinterestpostinghistory As x_FDInterestPostingHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then 
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim whereSql As StringBuilder = New StringBuilder()			
			whereSql.AppendFormat("delete from x_FDInterestPostingHistory")
			' An empty criteria gives a keyed delete; otherwise the criteria text becomes the
			' WHERE clause as is.
			If String.IsNullOrEmpty(criteria) Then
				whereSql.AppendFormat(" where FDInterestPostingHistoryId =  {0}", db.BuildParameterName("FDInterestPostingHistoryId"))
			Else
				whereSql.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(whereSql.ToString())		  
			' The key is read from the entity only in the keyed form, which is why the
			' criteria-only overloads can pass Nothing.
			If String.IsNullOrEmpty(criteria ) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("FDInterestPostingHistoryId"), DbType.Int32, x_fdinterestpostinghistory.FDInterestPostingHistoryId)
			End If
		
			Dim rowsAffected As Int32
			Try
				If transaction Is Nothing Then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The same connection ownership rule as Insert and Update applies: close only when
				' no transaction was passed.
				Dim shouldCloseConnection As Boolean = FALSE
				If transaction Is Nothing AndAlso _
				   Not dbCommand.Connection Is Nothing AndAlso _
				   dbCommand.Connection.State = ConnectionState.Open Then
				   shouldCloseConnection = True
				End If

				If shouldCloseConnection Then
					dbCommand.Connection.Close()
				End If
			End Try

			' The number of rows deleted, which can exceed one when criteria match several rows.
			Return rowsAffected
			
		End Function

#End Region 
#Region "RetrieveAll Methods"
		''' <summary>
		''' RetrieveAll Method which retrieves all x_FDInterestPostingHistory from database
		''' </summary>
		''' <remarks>DataAccessLayer Retrieve can be used only through this method</remarks>
		Public Shared Function Retrieve () As List(Of x_FDInterestPostingHistory)
			' Empty criteria means no WHERE clause, so every row in the table is returned.
			Return Retrieve(string.Empty , string.Empty)
		End Function

		''' <summary>
		''' Retrieve Method which retrieves x_FDInterestPostingHistory from database based on a where clause condition
		''' </summary>
		''' <param name="criteria">where clause condition</param>  
		''' <remarks>DataAccessLayer Retrieve can be used only through this method</remarks>
		Public Shared Function Retrieve (criteria As String) As List(Of x_FDInterestPostingHistory)
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Runs "select * from x_FDInterestPostingHistory", with " where " plus the criteria
		''' appended when they are given, and turns the rows into entities through BuildList.
		''' </summary>
		Public Shared Function Retrieve (criteria As String, connectionStringName As String) As List(Of x_FDInterestPostingHistory)
			Dim db As Database
			Dim sql As String = "select * from x_FDInterestPostingHistory"
			' The criteria are appended as raw SQL, for example "Posted = 0" gives "select * from
			' x_FDInterestPostingHistory where Posted = 0".
			If Not String.IsNullOrEmpty(criteria) Then
			  sql = sql + " where " +  criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then 
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader As DbDataReader = Nothing
			Try
				' All rows are read into the list before the method returns, so the reader does
				' not outlive this call.
				dataReader = db.ExecuteReader(CommandType.Text, sql)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				' Close Connection if still open
				If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
					' The reader is closed even when BuildList throws, which frees the connection
					' it holds.
					dataReader.Close()
				End If
			End Try
		End Function
#End Region 

#Region "RetrieveByPrimaryKey"
		''' <summary>
		''' RetrieveByPrimaryKey Method which retrieves x_FDInterestPostingHistory from database for a Primary Key 
		''' </summary>
		''' <remarks>DataAccessLayer Retrieve can be used only through this method</remarks>
		Public Shared Function RetrieveByKey (fdinterestpostinghistoryid As Integer, connectionStringName As String) As x_FDInterestPostingHistory

			' Builds the criteria from the integer key, for example 42 gives
			' "FDInterestPostingHistoryId = 42", and reuses Retrieve.
			Dim x_fdinterestpostinghistories As List(Of x_FDInterestPostingHistory) = Retrieve(String.Format("FDInterestPostingHistoryId = {0}", fdinterestpostinghistoryid), connectionStringName)
		   
			' When no row has that key the result is Nothing, not an empty entity.
			If x_fdinterestpostinghistories.Count = 0 Then
				Return Nothing
			End If

			' Only the first row is returned if more than one row matches.
			Return x_fdinterestpostinghistories(0)
		End Function

		Public Shared Function RetrieveByKey (fdinterestpostinghistoryid As Integer) As x_FDInterestPostingHistory 
			' Uses the default connection string by passing String.Empty.
			Return (RetrieveByKey(fdinterestpostinghistoryid, String.Empty))
		End Function
#End Region

		''' <summary>
		''' Reads each remaining row into a new entity by column name; a column that is NULL leaves
		''' the matching property at the value the new entity already had.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_FDInterestPostingHistory)
			Dim x_fdinterestpostinghistories As new List(Of x_FDInterestPostingHistory) 
			Dim x_fdinterestpostinghistory As x_FDInterestPostingHistory  
			' Read advances to the next row and returns False after the last one, so an empty
			' result gives an empty list, never Nothing.
			While dataReader.Read()
			
				' A fresh entity for every row keeps the list items from sharing one instance.
				x_fdinterestpostinghistory = new x_FDInterestPostingHistory()
			
			' Columns are read by name, so every name here must exist in the select * result, or
			' the reader throws.
			If Not IsDBNull(dataReader("FDInterestPostingHistoryId")) Then _
					x_fdinterestpostinghistory.FDInterestPostingHistoryId  = CInt(dataReader("FDInterestPostingHistoryId")) 
			If Not IsDBNull(dataReader("DepositSchemeId")) Then _
					x_fdinterestpostinghistory.DepositSchemeId  = CInt(dataReader("DepositSchemeId")) 
			If Not IsDBNull(dataReader("AccountHeadId")) Then _
					x_fdinterestpostinghistory.AccountHeadId  = CInt(dataReader("AccountHeadId")) 
			If Not IsDBNull(dataReader("FromDate")) Then _
					x_fdinterestpostinghistory.FromDate  = CDate(dataReader("FromDate")) 
			If Not IsDBNull(dataReader("ToDate")) Then _
					x_fdinterestpostinghistory.ToDate  = CDate(dataReader("ToDate")) 
			If Not IsDBNull(dataReader("CalculationDate")) Then _
					x_fdinterestpostinghistory.CalculationDate  = CDate(dataReader("CalculationDate")) 
			If Not IsDBNull(dataReader("PostingDate")) Then _
					x_fdinterestpostinghistory.PostingDate  = CDate(dataReader("PostingDate")) 
			' Posted is converted with CBool, so the column must hold a value convertible to
			' Boolean, such as a SQL bit.
			If Not IsDBNull(dataReader("Posted")) Then _
					x_fdinterestpostinghistory.Posted  = CBool(dataReader("Posted")) 
			If Not IsDBNull(dataReader("CreatedBy")) Then _
					x_fdinterestpostinghistory.CreatedBy  = CInt(dataReader("CreatedBy")) 
			If Not IsDBNull(dataReader("CreatedOn")) Then _
					x_fdinterestpostinghistory.CreatedOn  = CDate(dataReader("CreatedOn")) 
			If Not IsDBNull(dataReader("LastModifiedBy")) Then _
					x_fdinterestpostinghistory.LastModifiedBy  = CInt(dataReader("LastModifiedBy")) 
			If Not IsDBNull(dataReader("LastModifiedOn")) Then _
					x_fdinterestpostinghistory.LastModifiedOn  = CDate(dataReader("LastModifiedOn")) 
				
				' Rows are added in the order the reader returns them; with no ORDER BY in the
				' query, that order is not fixed.
				x_fdinterestpostinghistories.Add(x_fdinterestpostinghistory)
			End While

			Return x_fdinterestpostinghistories
		End Function
	  
#Region "ToListOfObject Method"
		''' <summary>
		''' ToListOfObject Method which converts dataTable to List Of x_FDInterestPostingHistory
		''' </summary>
		''' <remarks>Converting DataTable of x_FDInterestPostingHistory to List Of x_FDInterestPostingHistory can be used only through this method</remarks>
		Public Shared Function ToListOfObjects (dt As DataTable) As List(Of x_FDInterestPostingHistory)
			' An empty table returns Nothing rather than an empty list, so callers must check for
			' Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
				
			Dim x_fdinterestpostinghistories As List(Of x_FDInterestPostingHistory) = new List(Of x_FDInterestPostingHistory)()

			Dim x_fdinterestpostinghistory As New x_FDInterestPostingHistory()            
			' The property list is read once from a sample instance and reused for every row.
			Dim properties() As PropertyInfo = x_fdinterestpostinghistory.GetType().GetProperties()
			Dim row As DataRow
				For i As Integer = 0 to dt.Rows.Count - 1
					row = dt.Rows(i)
					x_fdinterestpostinghistory = New x_FDInterestPostingHistory()
				
						' Every public property of the entity must have a same-named column in the
						' table, or row(propertyInfo.Name) throws.
						For Each propertyInfo As PropertyInfo In properties
							' DBNull becomes Nothing, which suits the nullable properties.
							If row(propertyInfo.Name) Is DBNull.Value Then
								propertyInfo.SetValue(x_fdinterestpostinghistory, Nothing, Nothing)
							Else
								' Values are assigned without conversion, so each column's type
								' must match the property type or its underlying type, for example
								' an Int32 column for an Integer? property.
								propertyInfo.SetValue(x_fdinterestpostinghistory, row(propertyInfo.Name), Nothing)
							End If
						Next				
						x_fdinterestpostinghistories.Add(x_fdinterestpostinghistory)
				Next					 
			
			' Clearing the locals has no effect on the returned list.
			x_fdinterestpostinghistory = Nothing
			properties = Nothing

			Return x_fdinterestpostinghistories 
				
		End Function
#End Region	  

#Region "ToDataTable Method"
		''' <summary>
		''' ToDataTable Method which converts List Of x_FDInterestPostingHistory to DataTable Object
		''' </summary>
		''' <remarks>Converting List Of x_FDInterestPostingHistory to DataTable can be used only through this method</remarks>
		Public Shared Function ToDataTable (x_fdinterestpostinghistoryList As List(Of x_FDInterestPostingHistory)) As DataTable
			' An empty list returns Nothing rather than an empty table; a list that is Nothing
			' throws on Count.
			If x_fdinterestpostinghistoryList.Count = 0 Then
				Return Nothing
			End If
				
			' Columns are taken from the runtime type of the first item, and every later item is
			' read through those same properties.
			Dim properties() As PropertyInfo = x_fdinterestpostinghistoryList.Item( 0 ).GetType().GetProperties()            
			Dim dt As New DataTable()
			Dim row As DataRow
			Dim i As Integer = 0
			Dim x_fdinterestpostinghistory As x_FDInterestPostingHistory
			' First pass creates one column per property; the second pass fills one row per list
			' item.
			Do While i < properties.Length
				Dim propertyInfo As PropertyInfo = properties (i)
				' DataColumn cannot take Nullable(Of T), so nullable properties need their
				' underlying type extracted.
				If(propertyInfo.PropertyType.IsGenericType) Then
					' Example: a property of type Nullable(Of Int32) prints as
					' "System.Nullable`1[System.Int32]"; taking the text from "[" and stripping
					' the brackets leaves "System.Int32", which Type.GetType resolves
					' case-insensitively without throwing.
					dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If
				i = i + 1
			Loop

			i = 0
			' Each item yields exactly one row, in list order.
			do While i < x_fdinterestpostinghistoryList.Count
				x_fdinterestpostinghistory = x_fdinterestpostinghistoryList.Item(i)
				row = dt.NewRow()

				Dim j As Integer = 0
				Do While j < properties.Length
					Dim propertyInfo As PropertyInfo = properties(j)
					' Nothing is stored as DBNull because a DataRow does not accept Nothing for a
					' typed column.
					If(propertyInfo.GetValue(x_fdinterestpostinghistory, Nothing) Is Nothing) Then
						row(propertyInfo.Name) = DBNull.Value
					Else
						row(propertyInfo.Name) = propertyInfo.GetValue(x_fdinterestpostinghistory, Nothing)
					End If
					j = j + 1
				Loop
				' NewRow only creates the row from the table's schema; it joins the table only
				' when Add is called.
				dt.Rows.Add(row)
				i = i + 1
			Loop

			row = Nothing
			properties = Nothing

			Return dt
		End Function
		
#End Region
	End Class
End Namespace
