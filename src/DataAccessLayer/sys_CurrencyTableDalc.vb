Imports System.Data.Common
Imports System.Text
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the sys_CurrencyTable table. Each full-signature method
	''' resolves a Database from the given connection string name, falling back to
	''' ConfigManager.ConnectionStringName when that name is Nothing or empty. It then builds the
	''' SQL text and runs it either on its own connection or inside a DbTransaction supplied by the
	''' caller. The shorter overloads only fill in defaults and forward.
	''' </summary>
	Public Class sys_CurrencyTableDalc
				
		#Region "Insert Method "

		''' <summary>
		''' Runs on the default configured connection with no transaction.
		''' </summary>
		Public Shared Sub Insert(ByVal sys_currencytable As sys_CurrencyTable)
			Insert(sys_currencytable, Nothing, String.Empty)
		End Sub

		Public Shared Sub Insert(ByVal sys_currencytable As sys_CurrencyTable, ByVal connectionStringName As String)
			Insert(sys_currencytable, Nothing, connectionStringName)
		End Sub

		''' <summary>
		''' A transaction passed here leaves commit, rollback and closing the connection to the
		''' caller.
		''' </summary>
		Public Shared Sub Insert(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction)
			Insert(sys_currencytable, transaction, String.Empty)
		End Sub

		''' <summary>
		''' Writes all nine columns, including CurrencyCode, in one insert. Any property that is
		''' Nothing is sent as DBNull, so that column is stored as NULL rather than taking a column
		''' default.
		''' </summary>
		Public Shared Sub Insert(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand
			' The column list and the placeholder list must stay in the same order. Placeholder
			' names come from BuildParameterName so the provider's prefix is applied; for example,
			' Symbol becomes @Symbol with a provider that prefixes names with @.
			Dim cmdText As New StringBuilder
			Dim objValue As Object
			
			cmdText.Append("insert into sys_CurrencyTable(")
			cmdText.Append("[CurrencyCode], [CountryCode], [Country], [Symbol], [UnicodeHex], [UnicodeDecimal], [LastFactorUpdated], [depositFactor], [WithdrawlFactor]")
			cmdText.Append(") values( ")
			cmdText.AppendFormat("{0}", db.BuildParameterName("CurrencyCode"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("CountryCode"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("Country"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("Symbol"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("UnicodeHex"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("UnicodeDecimal"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("LastFactorUpdated"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("depositFactor"))
			cmdText.AppendFormat(",{0}", db.BuildParameterName("WithdrawlFactor"))
			cmdText.Append(")")

			cmd = db.GetSqlStringCommand(cmdText.ToString())

			If sys_currencytable.CurrencyCode IsNot Nothing Then
				objValue = sys_currencytable.CurrencyCode
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("CurrencyCode"), DbType.String, objValue)
			If sys_currencytable.CountryCode IsNot Nothing Then
				objValue = sys_currencytable.CountryCode
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("CountryCode"), DbType.String, objValue)
			If sys_currencytable.Country IsNot Nothing Then
				objValue = sys_currencytable.Country
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("Country"), DbType.String, objValue)
			If sys_currencytable.Symbol IsNot Nothing Then
				objValue = sys_currencytable.Symbol
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("Symbol"), DbType.String, objValue)
			If sys_currencytable.UnicodeHex IsNot Nothing Then
				objValue = sys_currencytable.UnicodeHex
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("UnicodeHex"), DbType.String, objValue)
			If sys_currencytable.UnicodeDecimal IsNot Nothing Then
				objValue = sys_currencytable.UnicodeDecimal
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("UnicodeDecimal"), DbType.String, objValue)
			' A LastFactorUpdated equal to DateTime.MinValue counts as unset and is stored as
			' NULL, the same as Nothing.
			If sys_currencytable.LastFactorUpdated IsNot Nothing AndAlso sys_currencytable.LastFactorUpdated.Value <> DateTime.MinValue Then
				objValue = sys_currencytable.LastFactorUpdated
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("LastFactorUpdated"), DbType.DateTime, objValue)
			If sys_currencytable.depositFactor IsNot Nothing Then
				objValue = sys_currencytable.depositFactor
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("depositFactor"), DbType.Decimal, objValue)
			If sys_currencytable.WithdrawlFactor IsNot Nothing Then
				objValue = sys_currencytable.WithdrawlFactor
			Else
				objValue = DBNull.Value
			End If
				db.AddInParameter(cmd, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, objValue)

				' Without a transaction, the command runs on a connection that the Database object
				' opens. The Finally closes that connection if it is still open, whether the
				' insert succeeded or threw.
				If transaction Is Nothing Then
				Try
					' ExecuteScalar's result is discarded, so this Sub reports nothing about rows
					' affected.
					db.ExecuteScalar(cmd)					
				Catch ex As Exception
					Throw ex				
				Finally			
					If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End Try
				Else
				' Inside a caller's transaction the connection is left open, because it belongs to
				' that transaction.
				Try
					db.ExecuteScalar(cmd, transaction)									
				Catch ex As Exception
					Throw ex				
				End Try
			End If
		End Sub
		#End Region

			
		#Region "Update Method "

		''' <summary>
		''' Returns the number of rows updated. With no criteria, the row is matched by the entity's
		''' CurrencyCode.
		''' </summary>
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable) As Integer
			Return Update(sys_currencytable, Nothing, Nothing,  String.Empty)
		End Function
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction) As Integer
			Return Update(sys_currencytable, Nothing, transaction,  String.Empty)
		End Function
		
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(sys_currencytable, Nothing, transaction, connectionStringName)
		End Function
		''' <summary>
		''' criteria is raw SQL placed after WHERE exactly as given, so any literals in it must
		''' already be quoted by the caller.
		''' </summary>
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal criteria As String) As Integer
			Return Update(sys_currencytable, criteria, Nothing, String.Empty)
		End Function
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(sys_currencytable, criteria, Nothing, connectionStringName)
		End Function
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(sys_currencytable, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Performs a partial update: only properties that are not Nothing go into the SET list, so
		''' a Nothing property leaves its column unchanged. To write NULL, a caller sets
		''' LastFactorUpdated to DateTime.MinValue or a factor to Decimal.MinValue. CurrencyCode is
		''' never in the SET list because it is the default match key.
		''' </summary>
		Public Shared Function Update(ByVal sys_currencytable As sys_CurrencyTable, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand

			Dim cmdText As New StringBuilder
			
			' A comma goes before each clause only when the builder already holds text, so the
			' first clause has no leading comma.
			If sys_currencytable.CountryCode IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("CountryCode = {0}", db.BuildParameterName("CountryCode"))
			End if
			If sys_currencytable.Country IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("Country = {0}", db.BuildParameterName("Country"))
			End if
			If sys_currencytable.Symbol IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("Symbol = {0}", db.BuildParameterName("Symbol"))
			End if
			If sys_currencytable.UnicodeHex IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("UnicodeHex = {0}", db.BuildParameterName("UnicodeHex"))
			End if
			If sys_currencytable.UnicodeDecimal IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("UnicodeDecimal = {0}", db.BuildParameterName("UnicodeDecimal"))
			End if
			If sys_currencytable.LastFactorUpdated IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("LastFactorUpdated = {0}", db.BuildParameterName("LastFactorUpdated"))
			End if
			If sys_currencytable.depositFactor IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("depositFactor = {0}", db.BuildParameterName("depositFactor"))
			End if
			If sys_currencytable.WithdrawlFactor IsNot Nothing Then
				If Not String.IsNullOrEmpty(cmdText.ToString()) Then
					cmdText.Append(", ")
				End If
				cmdText.AppendFormat("WithdrawlFactor = {0}", db.BuildParameterName("WithdrawlFactor"))
			End if
			' When there is nothing to set, the method returns 0 without opening a connection or
			' issuing any SQL.
			If String.IsNullOrEmpty(cmdText.ToString()) Then
				Return 0
			End If
			If String.IsNullOrEmpty(criteria) Then
				cmdText.AppendFormat("  where  CurrencyCode = {0}", db.BuildParameterName("CurrencyCode"))
			Else
				cmdText.AppendFormat(" where {0}", criteria)
			End If
			' The update verb is prepended after the SET list and WHERE clause are built. Example:
			' with only Symbol and depositFactor set and no criteria, the text becomes "update
			' sys_CurrencyTable set Symbol = @Symbol, depositFactor = @depositFactor  where
			' CurrencyCode = @CurrencyCode" under an @-prefixing provider.
			cmdText.Insert(0, "update sys_CurrencyTable set ")
			cmd = db.GetSqlStringCommand(cmdText.ToString())
			' Parameters are added under the same conditions and in the same order as the
			' placeholders above, so each placeholder gets exactly one value.
			If sys_currencytable.CountryCode IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("CountryCode"), DbType.String, sys_currencytable.CountryCode)
			End If
				
			If sys_currencytable.Country IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Country"), DbType.String, sys_currencytable.Country)
			End If
				
			If sys_currencytable.Symbol IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Symbol"), DbType.String, sys_currencytable.Symbol)
			End If
				
			If sys_currencytable.UnicodeHex IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("UnicodeHex"), DbType.String, sys_currencytable.UnicodeHex)
			End If
				
			If sys_currencytable.UnicodeDecimal IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("UnicodeDecimal"), DbType.String, sys_currencytable.UnicodeDecimal)
			End If
				
			If sys_currencytable.LastFactorUpdated IsNot Nothing Then
				' The MinValue marker becomes DBNull here, so this column is set to NULL rather
				' than to the minimum date.
				If sys_currencytable.LastFactorUpdated.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastFactorUpdated"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastFactorUpdated"), DbType.DateTime, sys_currencytable.LastFactorUpdated)
				End If
			End If
				
			' The same rule applies to both factors: Decimal.MinValue writes NULL, and any other
			' value is written as given.
			If sys_currencytable.depositFactor IsNot Nothing Then
				If sys_currencytable.depositFactor.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("depositFactor"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("depositFactor"), DbType.Decimal, sys_currencytable.depositFactor)
				End If
			End If
				
			If sys_currencytable.WithdrawlFactor IsNot Nothing Then
				If sys_currencytable.WithdrawlFactor.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("WithdrawlFactor"), DbType.Decimal, sys_currencytable.WithdrawlFactor)
				End If
			End If
				
			' The key parameter is bound only when the default WHERE was used; custom criteria
			' text contains no CurrencyCode placeholder.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("CurrencyCode"), DbType.String, sys_currencytable.CurrencyCode)
			End If
			
			Dim result As Integer
			If transaction Is Nothing Then
				Try
					result = db.ExecuteNonQuery(cmd)
				Catch ex As Exception
					Throw ex				
				Finally
					If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End Try
			Else
				Try
					result = db.ExecuteNonQuery(cmd, transaction)				
				Catch ex As Exception
					Throw ex				
				End Try
			End If
			' result is the provider's rows-affected count, so 0 means no row matched the key or
			' criteria.
			Return result
		End Function
		#End Region
		
			
		#Region "Delete "

		''' <summary>
		''' Deletes the row whose CurrencyCode equals the entity's key.
		''' </summary>
		Public Shared Function Delete(ByVal sys_currencytable As sys_CurrencyTable) As Integer
			Return Delete(sys_currencytable, Nothing, Nothing,  String.Empty)
		End Function
		Public Shared Function Delete(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction) As Integer
			Return Delete(sys_currencytable, Nothing, transaction,  String.Empty)
		End Function
		Public Shared Function Delete(ByVal sys_currencytable As sys_CurrencyTable, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(sys_currencytable, Nothing, transaction,  connectionStringName)
		End Function
		''' <summary>
		''' Deletes every row matching the raw criteria text; no entity is needed.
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
		''' When criteria is empty, sys_currencytable must not be Nothing, because its CurrencyCode
		''' supplies the only parameter. When criteria is given, the entity is not read. Returns the
		''' number of rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal sys_currencytable As sys_CurrencyTable, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim cmd As DbCommand

			Dim cmdText As New StringBuilder
			cmdText.AppendFormat("delete from sys_CurrencyTable")
			If String.IsNullOrEmpty(criteria) Then
				cmdText.AppendFormat(" where CurrencyCode =  {0}", db.BuildParameterName("CurrencyCode"))
			Else
				cmdText.AppendFormat(" where {0}", criteria)
			End If

			cmd = db.GetSqlStringCommand(cmdText.ToString())                        
                        
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("CurrencyCode"), DbType.String, sys_currencytable.CurrencyCode)    
			End If
		
			' A Return inside the Try still runs the Finally, so a standalone connection is closed
			' after the count is obtained.
			If transaction Is Nothing Then
				Try
					Return db.ExecuteNonQuery(cmd)
				Catch ex As Exception
					Throw ex				
				Finally
					If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End Try 
			Else
				Try
					Return db.ExecuteNonQuery(cmd, transaction)
				Catch ex As Exception
					Throw ex
				End Try
			End If

		End Function
		#End Region

		#Region "Retrieve Methods "

		''' <summary>
		''' Selects all columns, optionally filtered by criteria appended verbatim after WHERE; an
		''' empty criteria returns the whole table. Returns a list even when no rows match, in which
		''' case it is empty.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sys_CurrencyTable)

			Dim cmdText As String = "select * from sys_CurrencyTable"
			If Not String.IsNullOrEmpty(criteria) Then
				cmdText = cmdText & " where " & criteria
			End If
						
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dataReader As IDataReader = Nothing

			Try
				' BuildList reads the reader to the end before the Finally closes it, so the
				' returned objects do not depend on the open reader.
				dataReader = db.ExecuteReader(CommandType.Text, cmdText)

				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
					dataReader.Close()
				End If
			End Try

		End Function
		
		Public Shared Function Retrieve() As List(Of sys_CurrencyTable)
			Return Retrieve(String.Empty, String.Empty)            
		End Function
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of sys_CurrencyTable)
			Return Retrieve(criteria, String.Empty)
		End Function
	
		
		''' <summary>
		''' Builds a literal filter rather than a parameter, doubling single quotes so the value
		''' stays inside its quotes: O'K becomes CurrencyCode = 'O''K'. Nothing is treated as an
		''' empty code. Returns the first match, or Nothing when there is none.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal currencycode As String, ByVal connectionStringName As String) As sys_CurrencyTable                 
			Dim sys_currencytableList As List(Of sys_CurrencyTable) = Retrieve(String.Format("CurrencyCode = '{0}'", If(currencycode, String.Empty).Replace("'", "''")), connectionStringName)

			If sys_currencytableList.Count = 0 Then
				Return Nothing
			Else
				Return sys_currencytableList(0)
			End If

		End Function
		Public Shared Function RetrieveByKey(ByVal currencycode As String) As sys_CurrencyTable
			Return RetrieveByKey(currencycode, String.Empty)
		End Function
			
			
		''' <summary>
		''' Creates one entity per row. A column holding DBNull is skipped, so that property keeps
		''' the default of a new sys_CurrencyTable. Columns are read by name, so the result set must
		''' contain all nine columns read below.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of sys_CurrencyTable)
			Dim sys_currencytableList As New List(Of sys_CurrencyTable)

			Dim sys_currencytable As sys_CurrencyTable

			While dataReader.Read()
				sys_currencytable = New sys_CurrencyTable
				If Not IsDBNull(dataReader("CurrencyCode")) Then
					sys_currencytable.CurrencyCode = CType(dataReader("CurrencyCode"), String)
				End If
				If Not IsDBNull(dataReader("CountryCode")) Then
					sys_currencytable.CountryCode = CType(dataReader("CountryCode"), String)
				End If
				If Not IsDBNull(dataReader("Country")) Then
					sys_currencytable.Country = CType(dataReader("Country"), String)
				End If
				If Not IsDBNull(dataReader("Symbol")) Then
					sys_currencytable.Symbol = CType(dataReader("Symbol"), String)
				End If
				If Not IsDBNull(dataReader("UnicodeHex")) Then
					sys_currencytable.UnicodeHex = CType(dataReader("UnicodeHex"), String)
				End If
				If Not IsDBNull(dataReader("UnicodeDecimal")) Then
					sys_currencytable.UnicodeDecimal = CType(dataReader("UnicodeDecimal"), String)
				End If
				If Not IsDBNull(dataReader("LastFactorUpdated")) Then
					sys_currencytable.LastFactorUpdated = CType(dataReader("LastFactorUpdated"), DateTime)
				End If
				If Not IsDBNull(dataReader("depositFactor")) Then
					sys_currencytable.depositFactor = CType(dataReader("depositFactor"), Decimal)
				End If
				If Not IsDBNull(dataReader("WithdrawlFactor")) Then
					sys_currencytable.WithdrawlFactor = CType(dataReader("WithdrawlFactor"), Decimal)
				End If
				sys_currencytableList.Add(sys_currencytable)
			End While

			Return sys_currencytableList

		End Function

#End Region


#Region "ToList Methods "
		''' <summary>
		''' Maps rows to entities by reflection: each public property of sys_CurrencyTable is filled
		''' from the column of the same name, so dt must have a column for every property or the row
		''' indexer throws. Returns Nothing, not an empty list, when dt has no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sys_CurrencyTable)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim sys_currencytableList As List(Of sys_CurrencyTable) = New List(Of sys_CurrencyTable)
			' This first instance only supplies the property list; a new instance replaces it for
			' each row inside the loop.
			Dim sys_currencytable As New sys_CurrencyTable
			Dim properties() As Reflection.PropertyInfo = sys_currencytable.GetType().GetProperties()                
			Dim i As Integer = 0
			Dim dr As DataRow

			Do While (i < dt.Rows.Count)
				dr = dt.Rows(i)
				sys_currencytable = New sys_CurrencyTable()
				For Each p As Reflection.PropertyInfo In properties
					' DBNull becomes Nothing. Other values are assigned as stored, so each
					' column's type must be assignable to its property's type.
					If (dr(p.Name) Is DBNull.Value) Then
						p.SetValue(sys_currencytable, Nothing, Nothing)
					Else
						p.SetValue(sys_currencytable, dr(p.Name), Nothing)
					End If
				Next p
				sys_currencytableList.Add(sys_currencytable)
				i = i + 1
			Loop
			sys_currencytable = Nothing
			properties = Nothing

			Return sys_currencytableList

		End Function

#End Region


#Region "ToDataTable Methods "

		''' <summary>
		''' Builds a DataTable with one column per public property of the first item's runtime type
		''' and one row per list item. Returns Nothing for an empty list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal sys_currencytableList As List(Of sys_CurrencyTable)) As DataTable
			If sys_currencytableList.Count = 0 Then
				Return Nothing
			End If

			Dim properties() As Reflection.PropertyInfo = sys_currencytableList.Item(0).GetType().GetProperties()            

			Dim dt As New DataTable
			Dim dr As DataRow
			Dim i As Integer = 0
			Do While (i < properties.Length)
				Dim [property] As Reflection.PropertyInfo = properties(i)
				' DataColumn does not accept a Nullable type, so the type argument is taken from
				' the type name. For example, System.Nullable`1[System.Decimal] is cut at the
				' first bracket to [System.Decimal], the brackets are removed, and Type.GetType
				' resolves System.Decimal, ignoring case and without throwing.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
				End If
				i = i + 1
			Loop
			i = 0

			Do While (i < sys_currencytableList.Count)
				Dim sys_currencytable As sys_CurrencyTable = sys_currencytableList.Item(i)
				dr = dt.NewRow
				Dim j As Integer = 0
				Do While (j < properties.Length)
					Dim [property] As Reflection.PropertyInfo = properties(j)
					' Properties that return Nothing are stored as DBNull so the row accepts them.
					If [property].GetValue(sys_currencytable, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(sys_currencytable, Nothing)
					End If
					j = j + 1
				Loop
				dt.Rows.Add(dr)
				i = i + 1
			Loop
			dr = Nothing
			properties = Nothing

			Return dt

		End Function
		#End Region


	End Class
End Namespace
