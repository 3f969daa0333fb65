Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer
	Public Class psd_SSAnalysisDataDalc
	
		''' <summary>
		''' The overloads that take no id still run the full insert and throw away the new key. An
		''' empty connection name means the default name from ConfigManager is used.
		''' </summary>
		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData)
			Dim SSAnalysisDataId As Integer
			Insert(psd_ssanalysisdata, Nothing, String.Empty, SSAnalysisDataId)
		End Sub
		
		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal connectionStringName As String)
			Dim SSAnalysisDataId As Integer
			Insert(psd_ssanalysisdata, Nothing, connectionStringName, SSAnalysisDataId)
		End Sub

		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByRef SSAnalysisDataId As Integer)
			Insert(psd_ssanalysisdata, Nothing, String.Empty, SSAnalysisDataId)
		End Sub
		
		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal connectionStringName As String, ByRef SSAnalysisDataId As Integer)
			Insert(psd_ssanalysisdata, Nothing, connectionStringName, SSAnalysisDataId)
		End Sub

	
		''' <summary>
		''' With a transaction the command runs on that transaction's connection, and this class
		''' does not close it.
		''' </summary>
		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction, ByRef SSAnalysisDataId As Integer)
			Insert(psd_ssanalysisdata, transaction, String.Empty, SSAnalysisDataId)
		End Sub

		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim SSAnalysisDataId As Integer
			Insert(psd_ssanalysisdata, transaction, connectionStringName, SSAnalysisDataId)
		End Sub

		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction)
			Dim SSAnalysisDataId As Integer
			Insert(psd_ssanalysisdata, transaction, String.Empty, SSAnalysisDataId)
		End Sub


		''' <summary>
		''' Inserts one row with the four value columns and reads back the generated key in the same
		''' batch. SSAnalysisDataId is never written, because the database creates it. When
		''' transaction is Nothing the command uses its own connection, which the Finally closes.
		''' When a transaction is given, the caller owns the connection and must commit or roll
		''' back.
		''' </summary>
		Public Shared Sub Insert(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SSAnalysisDataId As Integer)
			Dim db As Database
			' Every main method chooses the database the same way: a named connection string if
			' given, otherwise ConfigManager's default.
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim sql As StringBuilder = New StringBuilder()
  		
			sql.Append("insert into psd_SSAnalysisData(")
			sql.Append("[BankId], [SSAnalysisConfigId], [AnalysisDate], [DataValue]")
			sql.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same call is repeated
			' when the parameters are added, so the names in the SQL text and in the parameter
			' list match.
			sql.AppendFormat("{0}", db.BuildParameterName("BankId"))
			sql.AppendFormat(",{0}", db.BuildParameterName("SSAnalysisConfigId"))
			sql.AppendFormat(",{0}", db.BuildParameterName("AnalysisDate"))
			sql.AppendFormat(",{0}", db.BuildParameterName("DataValue"))
			sql.Append(")")
			' scope_identity returns the identity created in this scope by the insert above. That
			' result becomes the scalar that is converted to Int32 and handed back through
			' SSAnalysisDataId.
			sql.Append(" select scope_identity()")
			
    	cmd = db.GetSqlStringCommand(sql.ToString())

			Dim o_BankId As Object
			' An unset nullable field is sent as DBNull, so its column gets NULL and not a default
			' value.
			If psd_ssanalysisdata.BankId IsNot Nothing Then
				o_BankId = psd_ssanalysisdata.BankId
			Else
				o_BankId = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, o_BankId)
			Dim o_SSAnalysisConfigId As Object
			If psd_ssanalysisdata.SSAnalysisConfigId IsNot Nothing Then
				o_SSAnalysisConfigId = psd_ssanalysisdata.SSAnalysisConfigId
			Else
				o_SSAnalysisConfigId = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisConfigId"), DbType.Int32, o_SSAnalysisConfigId)
			Dim o_AnalysisDate As Object
			' An AnalysisDate equal to DateTime.MinValue is also treated as missing and stored as
			' NULL. Insert uses no such sentinel for the integer or decimal fields.
			If psd_ssanalysisdata.AnalysisDate IsNot Nothing AndAlso psd_ssanalysisdata.AnalysisDate.Value <> DateTime.MinValue Then
				o_AnalysisDate = psd_ssanalysisdata.AnalysisDate
			Else
				o_AnalysisDate = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, o_AnalysisDate)
			Dim o_DataValue As Object
			If psd_ssanalysisdata.DataValue IsNot Nothing Then
				o_DataValue = psd_ssanalysisdata.DataValue
			Else
				o_DataValue = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("DataValue"), DbType.Decimal, o_DataValue)
	
			Try
				If transaction Is Nothing Then
					' The conversion takes the scalar returned by the batch, which is the result
					' of scope_identity.
					SSAnalysisDataId = CType(db.ExecuteScalar(cmd), Int32)
				Else
					SSAnalysisDataId = CType(db.ExecuteScalar(cmd, transaction), Int32)
				End If
					
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method opened it, meaning there is no
				' transaction. A caller's transaction connection is left open.
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Sub
		
		''' <summary>
		''' Passing criteria as Nothing makes the main Update match the row by SSAnalysisDataId.
		''' </summary>
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData) As Integer
			Return Update(psd_ssanalysisdata, Nothing, Nothing, String.Empty)
		End Function
		
		
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction) As Integer
			Return Update(psd_ssanalysisdata, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(psd_ssanalysisdata, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal criteria As String) As Integer
			Return Update(psd_ssanalysisdata, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(psd_ssanalysisdata, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(psd_ssanalysisdata, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Builds the SET list only from properties that have a value, so Nothing means "leave this
		''' column unchanged". To write NULL, the caller sets the field to its MinValue sentinel
		''' instead. For example, if only DataValue is set, the SQL is "update psd_SSAnalysisData
		''' set DataValue = p  where  SSAnalysisDataId = k", where p and k are the built parameter
		''' names. The method returns the number of rows affected.
		''' </summary>
		Public Shared Function Update(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
    	Dim sql As StringBuilder = New StringBuilder()
  		
			If psd_ssanalysisdata.BankId IsNot Nothing Then
				' A comma is added only when a column is already in the list, so the first
				' assignment has no leading separator.
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("BankId = {0}", db.BuildParameterName("BankId"))
			End If
			If psd_ssanalysisdata.SSAnalysisConfigId IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("SSAnalysisConfigId = {0}", db.BuildParameterName("SSAnalysisConfigId"))
			End If
			If psd_ssanalysisdata.AnalysisDate IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("AnalysisDate = {0}", db.BuildParameterName("AnalysisDate"))
			End If
			If psd_ssanalysisdata.DataValue IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sql.ToString()) Then
					sql.Append(", ")
				End If
				sql.AppendFormat("DataValue = {0}", db.BuildParameterName("DataValue"))
			End If
			
			' With no column set there is nothing to write, so the method returns 0 without
			' touching the database.
			If sql.Length = 0 Then
				Return 0
			End If

			' A non-empty criteria string is appended to the WHERE clause exactly as given and
			' replaces the key match. Every row it matches is updated, and the object's
			' SSAnalysisDataId is ignored.
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  SSAnalysisDataId = {0}", db.BuildParameterName("SSAnalysisDataId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			' The "update ... set" prefix is inserted last, because the SET list has to be built
			' first to test whether it is empty.
			sql.Insert(0, "update psd_SSAnalysisData set ")
			cmd = db.GetSqlStringCommand(sql.ToString())

			If psd_ssanalysisdata.BankId IsNot Nothing Then
				' Integer.MinValue works as a "write NULL" sentinel. For example, BankId =
				' Integer.MinValue sets the column to NULL, while BankId = Nothing leaves it
				' unchanged.
				If psd_ssanalysisdata.BankId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, psd_ssanalysisdata.BankId)
				End If
			End If
			If psd_ssanalysisdata.SSAnalysisConfigId IsNot Nothing Then
				If psd_ssanalysisdata.SSAnalysisConfigId.Value = Integer.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisConfigId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisConfigId"), DbType.Int32, psd_ssanalysisdata.SSAnalysisConfigId)
				End If
			End If
			If psd_ssanalysisdata.AnalysisDate IsNot Nothing Then
				' The same sentinel rule applies here: DateTime.MinValue for the date, and
				' Decimal.MinValue below for DataValue.
				If psd_ssanalysisdata.AnalysisDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, psd_ssanalysisdata.AnalysisDate)
				End If
			End If
			If psd_ssanalysisdata.DataValue IsNot Nothing Then
				If psd_ssanalysisdata.DataValue.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("DataValue"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("DataValue"), DbType.Decimal, psd_ssanalysisdata.DataValue)
				End If
			End If

			' The key parameter is added only when the WHERE clause built above refers to it.
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisDataId"), DbType.Int32, psd_ssanalysisdata.SSAnalysisDataId)
			End If

			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows changed, and that count is what
					' the method returns.
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
					
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Function
		
		''' <summary>
		''' These overloads pass criteria as Nothing, so the row to delete is chosen by the object's
		''' SSAnalysisDataId.
		''' </summary>
		Public Shared Function Delete(ByVal psd_ssanalysisdata As psd_SSAnalysisData) As Integer
			Return Delete(psd_ssanalysisdata, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction) As Integer
			Return Delete(psd_ssanalysisdata, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(psd_ssanalysisdata, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' The overloads that take only criteria pass no object. The criteria must be non-empty
		''' here, because with none the key would be read from a Nothing object.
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
		''' Deletes either by the object's key or by raw criteria, and returns the number of rows
		''' removed. Connection handling follows Insert and Update: the connection is closed only
		''' when no transaction is given.
		''' </summary>
		Public Shared Function Delete(ByVal psd_ssanalysisdata As psd_SSAnalysisData, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer 
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
		
			Dim cmd As DbCommand
			Dim sql As StringBuilder = New StringBuilder()
			sql.AppendFormat("delete from psd_SSAnalysisData")
			If [String].IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where SSAnalysisDataId =  {0}", db.BuildParameterName("SSAnalysisDataId"))
			Else
				' The criteria string is appended as it is. For example, "BankId = 3" deletes
				' every row for that bank.
				sql.AppendFormat(" where {0}", criteria)
			End If
			cmd = db.GetSqlStringCommand(sql.ToString())
			
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisDataId"), DbType.Int32, psd_ssanalysisdata.SSAnalysisDataId)
			End If
			
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
				
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Function
		
		''' <summary>
		''' Runs "select *" with the criteria appended as it is after WHERE, and turns every
		''' returned row into an object through BuildList. There is no transaction overload, so
		''' reads always use a connection of their own.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSAnalysisData)
			Dim sql As String = "select * from psd_SSAnalysisData"
			If Not [String].IsNullOrEmpty(criteria) Then
				sql = sql & " where " & criteria
			End If

			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
                ' The reader is closed in the Finally whether BuildList succeeds or throws. The
                ' list is fully built before the close.
                dataReader = db.ExecuteReader(CommandType.Text, sql)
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


		Public Shared Function Retrieve() As List(Of psd_SSAnalysisData)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSAnalysisData)
			Return Retrieve(criteria, String.Empty)
		End Function

		
		''' <summary>
		''' Formats the integer key into a criteria string and returns the first match, or Nothing
		''' if there is none. Retrieve always returns a list, possibly empty, so Count is safe to
		''' read here.
		''' </summary>
		Public Shared Function RetrieveByKey(ByVal ssanalysisdataid As Integer, ByVal connectionStringName As String) As psd_SSAnalysisData
			Dim psd_ssanalysisdataList As List(Of psd_SSAnalysisData) = Retrieve(String.Format("SSAnalysisDataId = {0}", ssanalysisdataid), connectionStringName)
			If psd_ssanalysisdataList.Count = 0 Then
				Return Nothing
			Else
				Return psd_ssanalysisdataList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal ssanalysisdataid As Integer) As psd_SSAnalysisData
			Return RetrieveByKey(ssanalysisdataid, String.Empty)
		End Function
		
		''' <summary>
		''' Reads the reader to its end, filling the five properties by column name. A DBNull column
		''' leaves its property Nothing. DirectCast needs the exact stored types, so the columns
		''' must come back as Integer, Date and Decimal. The caller closes the reader.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of psd_SSAnalysisData)
			Dim psd_ssanalysisdataList As List(Of psd_SSAnalysisData) = New List(Of psd_SSAnalysisData)()
			Dim psd_ssanalysisdata As psd_SSAnalysisData = Nothing
			While dataReader.Read()
				psd_ssanalysisdata = New psd_SSAnalysisData()
				If Not IsDBNull(dataReader("SSAnalysisDataId")) Then
					psd_ssanalysisdata.SSAnalysisDataId = DirectCast(dataReader("SSAnalysisDataId"), Integer)
				End If
				If Not IsDBNull(dataReader("BankId")) Then
					psd_ssanalysisdata.BankId = DirectCast(dataReader("BankId"), Integer)
				End If
				If Not IsDBNull(dataReader("SSAnalysisConfigId")) Then
					psd_ssanalysisdata.SSAnalysisConfigId = DirectCast(dataReader("SSAnalysisConfigId"), Integer)
				End If
				If Not IsDBNull(dataReader("AnalysisDate")) Then
					psd_ssanalysisdata.AnalysisDate = DirectCast(dataReader("AnalysisDate"), Date)
				End If
				If Not IsDBNull(dataReader("DataValue")) Then
					psd_ssanalysisdata.DataValue = DirectCast(dataReader("DataValue"), Decimal)
				End If
				psd_ssanalysisdataList.Add(psd_ssanalysisdata)
			End While
			Return psd_ssanalysisdataList
		End Function

		''' <summary>
		''' Works the same way as the psd_SSAnalysis version: each public property must have a
		''' column with the same name, DBNull becomes Nothing, and an empty table gives Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_SSAnalysisData)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim psd_ssanalysisdataList As List(Of psd_SSAnalysisData) = New List(Of psd_SSAnalysisData)()

      Dim psd_ssanalysisdata As psd_SSAnalysisData = New psd_SSAnalysisData()
      Dim properties() As PropertyInfo = psd_ssanalysisdata.[GetType]().GetProperties()
      Dim dr As DataRow

			For i As Integer = 0 To dt.Rows.Count - 1
        dr = dt.Rows(i)

        psd_ssanalysisdata = New psd_SSAnalysisData()

        For Each pi As PropertyInfo In properties
          If dr(pi.Name) Is DBNull.Value Then
            pi.SetValue(psd_ssanalysisdata, Nothing, Nothing)
          Else
            pi.SetValue(psd_ssanalysisdata, dr(pi.Name), Nothing)
          End If
        Next

				psd_ssanalysisdataList.Add(psd_ssanalysisdata)
			Next

			psd_ssanalysisdata = Nothing
			properties = Nothing

			Return psd_ssanalysisdataList
		End Function


		''' <summary>
		''' Column types come from the first item's properties, and Nothing values are written as
		''' DBNull. An empty list gives Nothing, not an empty table.
		''' </summary>
		Public Shared Function ToDataTable(ByVal psd_ssanalysisdataList As List(Of psd_SSAnalysisData)) As DataTable
			If psd_ssanalysisdataList.Count = 0 Then
				Return Nothing
			End If

      Dim properties() As PropertyInfo = psd_ssanalysisdataList(0).[GetType]().GetProperties()
      Dim table As DataTable = New DataTable()
      Dim dr As DataRow

			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As PropertyInfo = properties(i)
				If [property].PropertyType.IsGenericType Then
					' The inner type is taken from the Nullable type's text. For example,
					' "System.Nullable`1[System.Decimal]" gives a Decimal column.
					table.Columns.Add(New System.Data.DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New System.Data.DataColumn([property].Name, [property].PropertyType))
				End If
				i = i + 1
			End While

			i = 0
			While i < psd_ssanalysisdataList.Count
        Dim psd_ssanalysisdata As psd_SSAnalysisData = psd_ssanalysisdataList(i)
        dr = table.NewRow()
				For Each [property] As PropertyInfo In properties
					If [property].GetValue(psd_ssanalysisdata, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
            dr([property].Name) = [property].GetValue(psd_ssanalysisdata, Nothing)
					End If
				Next
				table.Rows.Add(dr)
				i = i + 1
			End While

			dr = Nothing
			properties = Nothing

			Return table
		End Function

	End Class
End Namespace
