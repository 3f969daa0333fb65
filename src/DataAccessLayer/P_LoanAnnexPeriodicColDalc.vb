Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	#Region "p_LoanAnnexPeriodicColDalc"
	''' <summary>
	''' Dalc class for p_LoanAnnexPeriodicCol
	''' </summary>
	Public Class p_LoanAnnexPeriodicColDalc
		
		#Region "Insert Methods"
		
		''' <summary>
		''' Each shorter Insert overload fills in the missing arguments and forwards to the
		''' four-argument Insert. A missing transaction is passed as Nothing, so the command runs on
		''' its own connection. A missing connection string name is passed as String.Empty, which
		''' falls back to ConfigManager.ConnectionStringName. When the caller does not ask for the
		''' new key, a local variable receives it and the value is discarded.
		''' </summary>
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol)
			Dim loanannexperiodiccolid As Integer = 0
			Insert(p_loanannexperiodiccol, Nothing, String.Empty, loanannexperiodiccolid)
		End Sub
		
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, connectionStringName As String)
			Dim loanannexperiodiccolid As Integer = 0
			Insert(p_loanannexperiodiccol, Nothing, connectionStringName, loanannexperiodiccolid)
		End Sub
		
		''' <summary>
		''' The caller's variable is passed on ByRef, so after the call it holds the key the
		''' database generated for the new row.
		''' </summary>
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, ByRef LoanAnnexPeriodicColId As Integer)
			Insert(p_loanannexperiodiccol, Nothing, String.Empty, LoanAnnexPeriodicColId)
		End Sub
		
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, connectionStringName As String, ByRef LoanAnnexPeriodicColId As Integer)
			Insert(p_loanannexperiodiccol, Nothing, connectionStringName, LoanAnnexPeriodicColId)
		End Sub
		
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction, ByRef LoanAnnexPeriodicColId As Integer)
			Insert(p_loanannexperiodiccol, transaction, String.Empty, LoanAnnexPeriodicColId)
		End Sub
		
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction, connectionStringName As String)
			Dim loanannexperiodiccolid As Integer = 0
			Insert(p_loanannexperiodiccol, transaction, connectionStringName, loanannexperiodiccolid)
		End Sub
		
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction)
			Dim loanannexperiodiccolid As Integer = 0
			Insert(p_loanannexperiodiccol, transaction, String.Empty, loanannexperiodiccolid)
		End Sub
		
		''' <summary>
		''' Builds a parameterised INSERT for every column except LoanAnnexPeriodicColId and runs it
		''' with ExecuteScalar. The generated key comes back through LoanAnnexPeriodicColId. An
		''' empty connectionStringName uses the configured default database. A non-Nothing
		''' transaction makes the insert part of the caller's unit of work.
		''' </summary>
		Public Shared Sub Insert(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction, connectionStringName As String, ByRef LoanAnnexPeriodicColId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String
			Dim objVal As Object
			Dim strBuilder As New StringBuilder()
			
			' LoanAnnexPeriodicColId is left out of the column list, so the database supplies it,
			' and the trailing select reads it back.
			strBuilder.Append("insert into p_LoanAnnexPeriodicCol(")
			strBuilder.Append("[PeriodicColId], [LoanAnnexId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			strBuilder.Append(") values( ")
			strBuilder.Append(String.Format("{0}", db.BuildParameterName("PeriodicColId")))
			strBuilder.Append(String.Format(", {0}", db.BuildParameterName("LoanAnnexId")))
			strBuilder.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
			strBuilder.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
			strBuilder.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
			strBuilder.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
			strBuilder.Append(")")
			' The statement ends with scope_identity() as its only result set, which is what
			' ExecuteScalar returns. CInt converts that value to Integer for the ByRef key.
			strBuilder.Append(" select scope_identity()")
			
			sqlCommand = strBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)
			' A property that is Nothing is sent as DBNull.Value, so the column is stored as NULL.
			' Parameter names are built with the same BuildParameterName calls as the placeholders
			' above, so each placeholder binds to its value.
			If p_loanannexperiodiccol.PeriodicColId IsNot Nothing Then
				objVal = p_loanannexperiodiccol.PeriodicColId
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("PeriodicColId"), DbType.Int32, objVal)
			If p_loanannexperiodiccol.LoanAnnexId IsNot Nothing Then
				objVal = p_loanannexperiodiccol.LoanAnnexId
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, objVal)
			If p_loanannexperiodiccol.CreatedBy IsNot Nothing Then
				objVal = p_loanannexperiodiccol.CreatedBy
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objVal)
			' Dates that are Nothing or equal to DateTime.MinValue both become NULL. The integer
			' columns above and below only check for Nothing, so an Int32.MinValue there is
			' inserted as that number, unlike in Update.
			If p_loanannexperiodiccol.CreatedOn IsNot Nothing AndAlso p_loanannexperiodiccol.CreatedOn.Value <> DateTime.MinValue Then
				objVal = p_loanannexperiodiccol.CreatedOn
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objVal)
			If p_loanannexperiodiccol.LastModifiedBy IsNot Nothing Then
				objVal = p_loanannexperiodiccol.LastModifiedBy
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objVal)
			If p_loanannexperiodiccol.LastModifiedOn IsNot Nothing AndAlso p_loanannexperiodiccol.LastModifiedOn.Value <> DateTime.MinValue Then
				objVal = p_loanannexperiodiccol.LastModifiedOn
			Else
				objVal = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objVal)
			
			Try
				' Without a transaction, the Database object runs the command on a connection of
				' its own. With a transaction, it runs on the transaction's connection.
				If transaction Is Nothing Then
					LoanAnnexPeriodicColId = CInt(db.ExecuteScalar(dbCommand))
				Else
					LoanAnnexPeriodicColId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. A transaction's
				' connection stays open for the caller, who must commit or roll back and then
				' close it.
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
		''' Update overloads forward to the four-argument Update, using Nothing for a missing
		''' criteria or transaction and String.Empty for the default connection string name.
		''' </summary>
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol) As Integer
			
			Update = Update(p_loanannexperiodiccol, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction) As Integer
			
			Update = Update(p_loanannexperiodiccol, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Update = Update(p_loanannexperiodiccol, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, criteria As String) As Integer
			
			Update = Update(p_loanannexperiodiccol, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, criteria As String, connectionStringName As String) As Integer
			
			Update = Update(p_loanannexperiodiccol, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, criteria As String, transaction As DbTransaction) As Integer
			
			Update = Update(p_loanannexperiodiccol, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Writes only the properties that are set and returns the number of rows affected. Each
		''' property maps as follows: Nothing leaves the column unchanged, Int32.MinValue or
		''' DateTime.MinValue stores NULL, and any other value is written as is. Rows are chosen by
		''' the entity's LoanAnnexPeriodicColId unless criteria is given; criteria replaces the key
		''' match entirely.
		''' </summary>
		Public Shared Function Update(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String
			Dim strBuilder As New StringBuilder()
			
			' The SET list is built one property at a time, and ", " is added only once the
			' builder already holds an item. Example: if only LoanAnnexId and LastModifiedOn are
			' set, the list becomes "LoanAnnexId = p1, LastModifiedOn = p2", where p1 and p2 are
			' the provider's parameter names.
			If p_loanannexperiodiccol.PeriodicColId Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("PeriodicColId = {0}", db.BuildParameterName("PeriodicColId")))
			End If
			If p_loanannexperiodiccol.LoanAnnexId Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("LoanAnnexId = {0}", db.BuildParameterName("LoanAnnexId")))
			End If
			If p_loanannexperiodiccol.CreatedBy Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
			End If
			If p_loanannexperiodiccol.CreatedOn Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
			End If
			If p_loanannexperiodiccol.LastModifiedBy Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
			End If
			If p_loanannexperiodiccol.LastModifiedOn Is Nothing = False Then
				If String.IsNullOrEmpty(strBuilder.ToString()) = False Then
					strBuilder.Append(", ")
				End If
				strBuilder.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
			End If

			' If no property is set, there is nothing to update. The method returns 0 without
			' building a command or touching the database, the same result as an update that
			' matched no rows.
			If strBuilder.Length = 0 Then
				Return 0
			End If

			' With empty criteria, the WHERE clause matches the key placeholder. Otherwise
			' criteria is appended verbatim after "where" and the entity's key is not used.
			If String.IsNullOrEmpty(criteria) Then
				strBuilder.Append(String.Format("  where  LoanAnnexPeriodicColId = {0}", db.BuildParameterName("LoanAnnexPeriodicColId")))
			Else
				strBuilder.Append(String.Format(" where {0}", criteria))
			End If
			' The "update ... set" prefix is inserted at position 0 only after the SET list is
			' complete. This keeps the emptiness checks above seeing only SET items, so the first
			' item gets no leading comma.
			strBuilder.Insert(0, "update p_LoanAnnexPeriodicCol set ")
			
			sqlCommand = strBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)
			
			' Parameters are added under the same Nothing tests that built the SET list, so each
			' placeholder gets exactly one parameter. Because Nothing means "leave unchanged", the
			' MinValue sentinels are the only way to set these columns to NULL through this
			' method.
			If p_loanannexperiodiccol.PeriodicColId Is Nothing = False Then
				If p_loanannexperiodiccol.PeriodicColId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("PeriodicColId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("PeriodicColId"), DbType.Int32, p_loanannexperiodiccol.PeriodicColId)
				End If
			End If
			If p_loanannexperiodiccol.LoanAnnexId Is Nothing = False Then
				If p_loanannexperiodiccol.LoanAnnexId.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexId"), DbType.Int32, p_loanannexperiodiccol.LoanAnnexId)
				End If
			End If
			If p_loanannexperiodiccol.CreatedBy Is Nothing = False Then
				If p_loanannexperiodiccol.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexperiodiccol.CreatedBy)
				End If
			End If
			If p_loanannexperiodiccol.CreatedOn Is Nothing = False Then
				If p_loanannexperiodiccol.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexperiodiccol.CreatedOn)
				End If
			End If
			If p_loanannexperiodiccol.LastModifiedBy Is Nothing = False Then
				If p_loanannexperiodiccol.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexperiodiccol.LastModifiedBy)
				End If
			End If
			If p_loanannexperiodiccol.LastModifiedOn Is Nothing = False Then
				If p_loanannexperiodiccol.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexperiodiccol.LastModifiedOn)
				End If
			End If
			
			' The key parameter is bound only when the key placeholder was written, that is, when
			' criteria is empty. In that case the entity must not be Nothing.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, p_loanannexperiodiccol.LoanAnnexPeriodicColId)
			End If
			
			' ExecuteNonQuery returns the count of updated rows. That count is 0 when the key or
			' criteria matches nothing.
			Try
				If transaction Is Nothing Then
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
		
		#Region "Delete Methods"
		
		''' <summary>
		''' Entity-based Delete overloads forward with Nothing criteria, so the row is chosen by the
		''' entity's LoanAnnexPeriodicColId.
		''' </summary>
		Public Shared Function Delete(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol) As Integer
			
			Return Delete(p_loanannexperiodiccol, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction) As Integer
			
			Return Delete(p_loanannexperiodiccol, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, transaction As DbTransaction, connectionStringName As String) As Integer
			
			Return Delete(p_loanannexperiodiccol, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Criteria-based Delete overloads pass Nothing as the entity. That works only because the
		''' entity is read solely when criteria is empty, so these overloads need non-empty
		''' criteria.
		''' </summary>
		Public Shared Function Delete(criteria As String) As Integer
			
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
			
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
		
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes the row whose LoanAnnexPeriodicColId matches the entity's key, or every row
		''' matching criteria when criteria is given. Returns the number of rows removed.
		''' </summary>
		Public Shared Function Delete(p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand
			Dim sqlCommand As String
			Dim strBuilder As New StringBuilder()

			strBuilder.AppendFormat("delete from p_LoanAnnexPeriodicCol")
			' Empty criteria selects the keyed form, which reads the key from the entity further
			' down. Non-empty criteria is placed verbatim after "where" and the entity is ignored.
			If String.IsNullOrEmpty(criteria) Then
				strBuilder.AppendFormat(" where LoanAnnexPeriodicColId =  {0}", db.BuildParameterName("LoanAnnexPeriodicColId"))
			Else
				strBuilder.AppendFormat(" where {0}", criteria)
			End If
			sqlCommand = strBuilder.ToString()
			dbCommand = db.GetSqlStringCommand(sqlCommand)
			' The key parameter is added under the same test that wrote its placeholder, so the
			' command text and its parameters always agree.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexPeriodicColId"), DbType.Int32, p_loanannexperiodiccol.LoanAnnexPeriodicColId)
			End If

			Try
				If transaction Is Nothing Then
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
		''' Runs "select * from p_LoanAnnexPeriodicCol", adding " where " and criteria verbatim when
		''' criteria is not empty, and maps every returned row through BuildList. Empty criteria
		''' returns the whole table, and no match returns an empty list rather than Nothing. This
		''' method takes no transaction, so it reads on its own connection.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_LoanAnnexPeriodicCol)
			Dim sqlCommand As String = "select * from p_LoanAnnexPeriodicCol"
			If String.IsNullOrEmpty(criteria) = False Then
				sqlCommand &= " where " & criteria
			End If
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				' BuildList reads the reader to the end before Return completes. The Finally block
				' then closes the reader, and it also does so when mapping throws partway through.
				dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
			
				Return BuildList(dataReader)
			Catch ex As Exception
			
				Throw ex
			Finally
				If dataReader IsNot Nothing Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If
			End Try
		End Function
		
		Public Shared Function Retrieve() As List(Of p_LoanAnnexPeriodicCol)
			
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		Public Shared Function Retrieve(criteria As String) As List(Of p_LoanAnnexPeriodicCol)
		
			Return Retrieve(criteria, String.Empty)
		End Function
	
		''' <summary>
		''' Looks up one row by key by formatting the integer into a criteria string. Example: 42
		''' gives "select * from p_LoanAnnexPeriodicCol where LoanAnnexPeriodicColId = 42".
		''' </summary>
		Public Shared Function RetrieveByKey(loanannexperiodiccolid As Integer, connectionStringName As String) As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol
		
			Dim p_loanannexperiodiccols As List(Of Pelravia.Bank.Model.p_LoanAnnexPeriodicCol) = Retrieve(String.Format("LoanAnnexPeriodicColId = {0}", loanannexperiodiccolid), connectionStringName)
			' Returns Nothing when no row matches. If several rows matched, only the first
			' returned would be used.
			If p_loanannexperiodiccols.Count = 0 Then
				Return Nothing
			End If
			Return p_loanannexperiodiccols(0)
		End Function
		
		Public Shared Function RetrieveByKey(loanannexperiodiccolid As Integer) As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol
	
			Return RetrieveByKey(loanannexperiodiccolid, String.Empty)
		End Function
		
		''' <summary>
		''' Creates one entity per row, in the order the reader returns them. Columns are looked up
		''' by name, so the query must return every column read below, or the reader indexer throws.
		''' </summary>
		Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.p_LoanAnnexPeriodicCol)
			Dim p_loanannexperiodiccols As New List(Of Pelravia.Bank.Model.p_LoanAnnexPeriodicCol)
			Dim p_loanannexperiodiccol As Pelravia.Bank.Model.p_LoanAnnexPeriodicCol
			While dataReader.Read()
				p_loanannexperiodiccol = New Pelravia.Bank.Model.p_LoanAnnexPeriodicCol()
				' A NULL column leaves the property at the value the new entity starts with.
				' Non-null values are converted with CInt or CDate.
				If Not Convert.IsDBNull(dataReader("LoanAnnexPeriodicColId")) Then
					p_loanannexperiodiccol.LoanAnnexPeriodicColId = CInt(dataReader("LoanAnnexPeriodicColId"))
				End If
				If Not Convert.IsDBNull(dataReader("PeriodicColId")) Then
					p_loanannexperiodiccol.PeriodicColId = CInt(dataReader("PeriodicColId"))
				End If
				If Not Convert.IsDBNull(dataReader("LoanAnnexId")) Then
					p_loanannexperiodiccol.LoanAnnexId = CInt(dataReader("LoanAnnexId"))
				End If
				If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
					p_loanannexperiodiccol.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
					p_loanannexperiodiccol.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
					p_loanannexperiodiccol.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
				End If
				If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
					p_loanannexperiodiccol.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				p_loanannexperiodiccols.Add(p_loanannexperiodiccol)
			End While
			Return p_loanannexperiodiccols
		End Function
		
		#End Region
	
		#Region "Other"

		''' <summary>
		''' Copies each DataTable row into a new entity by reflection, matching each public property
		''' to the column with the same name.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_LoanAnnexPeriodicCol)
			' An empty table yields Nothing rather than an empty list, so callers must check for
			' Nothing before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim p_loanannexperiodiccolList As New List(Of p_LoanAnnexPeriodicCol)
			Dim p_loanannexperiodiccolObject As New p_LoanAnnexPeriodicCol
			Dim properties() As System.Reflection.PropertyInfo
			' The property list is read once from a sample instance and reused for every row. The
			' instance itself is replaced for each row inside the loop.
			properties = p_loanannexperiodiccolObject.[GetType]().GetProperties()
			For Each row As DataRow In dt.Rows
				p_loanannexperiodiccolObject = New p_LoanAnnexPeriodicCol()
				For Each [property] As System.Reflection.PropertyInfo In properties
					' Every public property needs a same-named column in the table, or the row
					' indexer throws. DBNull becomes Nothing.
					If row([property].Name) Is DBNull.Value Then
						[property].SetValue(p_loanannexperiodiccolObject, Nothing, Nothing)
					Else
						' The cell value is assigned without conversion, so each column's type
						' must be assignable to its property's type or SetValue throws.
						[property].SetValue(p_loanannexperiodiccolObject, row([property].Name), Nothing)
					End If
				Next
				p_loanannexperiodiccolList.Add(p_loanannexperiodiccolObject)
			Next
			p_loanannexperiodiccolObject = Nothing
			properties = Nothing

			Return p_loanannexperiodiccolList
		End Function

		''' <summary>
		''' Builds a DataTable with one column per public property of the first element's runtime
		''' type and one row per element. An empty list returns Nothing rather than an empty table.
		''' </summary>
		Public Shared Function ToDataTable(p_loanannexperiodiccolList As List(Of p_LoanAnnexPeriodicCol)) As DataTable
			If p_loanannexperiodiccolList.Count = 0 Then
				Return Nothing
			End If

			Dim properties() As System.Reflection.PropertyInfo = p_loanannexperiodiccolList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim row As DataRow
			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As System.Reflection.PropertyInfo = properties(i)
				' A generic property type is reduced to the type between its brackets through its
				' name string. Example: a nullable Integer property's type name
				' "System.Nullable`1[System.Int32]" becomes "System.Int32", which is resolved with
				' a case-insensitive lookup. This unwrapping is needed because a DataColumn cannot
				' have a Nullable type.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i += 1
			End While
			i = 0
			While i < p_loanannexperiodiccolList.Count
				Dim p_loanannexperiodiccol As p_LoanAnnexPeriodicCol = p_loanannexperiodiccolList(i)
				row = dt.NewRow()
				For Each [property] As System.Reflection.PropertyInfo In properties
					' A property that is Nothing is stored as DBNull.Value, the DataTable form of
					' a missing value. Otherwise the property's value goes into its same-named
					' column.
					If [property].GetValue(p_loanannexperiodiccol, Nothing) Is Nothing Then
						row([property].Name) = DBNull.Value
					Else
						row([property].Name) = [property].GetValue(p_loanannexperiodiccol, Nothing)
					End If
				Next
				dt.Rows.Add(row)
				i += 1
			End While
			row = Nothing
			properties = Nothing

			Return dt
		End Function

		#End Region
		
	End Class
	#End Region
	
End Namespace
