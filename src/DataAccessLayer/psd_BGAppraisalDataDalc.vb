' Stores psd_BGAppraisalData objects in the psd_BGAppraisalData table and reads them back, through
' Enterprise Library Database objects and SQL text built at run time. Every public overload passes
' its arguments to one full overload of Insert, Update, Delete or Retrieve. That overload uses the
' named connection string, or ConfigManager.ConnectionStringName when the name is empty, and runs
' on the caller's transaction when one is given. Retrieve passes its open reader to BuildList,
' which turns rows into objects. ToListOfObjects and ToDataTable use reflection to convert between
' lists of entities and DataTables by matching property names to column names.
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data


Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	
	''' <summary>
	''' Every member is Shared and the class keeps no fields, so each call creates its own Database
	''' from configuration.
	''' </summary>
	Public Class psd_BGAppraisalDataDalc
		#Region "Insert Methods"
		
		''' <summary>
		''' Overloads without a ByRef id pass Nothing in its place, so the generated key is still
		''' read but the caller never receives it.
		''' </summary>
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData)
			Insert(psd_bgappraisaldata, Nothing, String.Empty, Nothing)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, connectionStringName As String)
			Insert(psd_bgappraisaldata, Nothing, connectionStringName, Nothing)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, ByRef BGAppraisalDataId As Int32)
			Insert(psd_bgappraisaldata, Nothing, String.Empty, BGAppraisalDataId)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, connectionStringName As String, ByRef BGAppraisalDataId As Int32)
			Insert(psd_bgappraisaldata, Nothing, connectionStringName, BGAppraisalDataId)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, transaction As DbTransaction, ByRef BGAppraisalDataId As Int32)
			Insert(psd_bgappraisaldata, transaction, String.Empty, BGAppraisalDataId)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, transaction As DbTransaction, connectionStringName As String)
			Insert(psd_bgappraisaldata, transaction, connectionStringName, Nothing)
		End Sub
		
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, transaction As DbTransaction)
			Insert(psd_bgappraisaldata, transaction, String.Empty, Nothing)
		End Sub
		
		''' <summary>
		''' An empty or Nothing connectionStringName selects the configured default database, and a
		''' Nothing transaction makes the call run and close on its own connection.
		''' </summary>
		Public Shared Sub Insert(psd_bgappraisaldata As psd_BGAppraisalData, transaction As DbTransaction, connectionStringName As String, ByRef BGAppraisalDataId As Int32)
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim objectValue As Object
			
			' The insert and "select scope_identity()" run as one batch, so ExecuteScalar returns
			' the identity created by this insert; on SQL Server the text reads "insert into
			' psd_BGAppraisalData([BankId], [BGAppraisalConfigId], [AnalysisDate], [DataValue])
			' values( @BankId,@BGAppraisalConfigId,@AnalysisDate,@DataValue) select
			' scope_identity()".
			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into psd_BGAppraisalData(")
			sqlCommand.Append("[BankId], [BGAppraisalConfigId], [AnalysisDate], [DataValue]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("BankId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BGAppraisalConfigId"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AnalysisDate"))
			sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DataValue"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")
			
			command = db.GetSqlStringCommand(sqlCommand.ToString())
			' All four parameters are always added, and fields without a value become DBNull, so
			' those columns are stored as NULL instead of the row being rejected.
			If psd_bgappraisaldata.BankId.HasValue Then
				objectValue = psd_bgappraisaldata.BankId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("BankId"), DbType.Int32, objectValue)
			If psd_bgappraisaldata.BGAppraisalConfigId.HasValue Then
				objectValue = psd_bgappraisaldata.BGAppraisalConfigId
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("BGAppraisalConfigId"), DbType.Int32, objectValue)
			' DateTime.MinValue counts as "no date" here, so it is stored as NULL just like an
			' empty AnalysisDate.
			If psd_bgappraisaldata.AnalysisDate.HasValue AndAlso psd_bgappraisaldata.AnalysisDate.Value <> DateTime.MinValue Then
				objectValue = psd_bgappraisaldata.AnalysisDate
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("AnalysisDate"), DbType.DateTime, objectValue)
			If psd_bgappraisaldata.DataValue IsNot Nothing Then
				objectValue = psd_bgappraisaldata.DataValue
			Else
				objectValue = DBNull.Value
			End If
			db.AddInParameter(command, db.BuildParameterName("DataValue"), DbType.String, objectValue)
			
			Try
				If transaction Is Nothing Then
					' CInt converts the numeric scope_identity result to the Int32 that is written
					' back through the ByRef argument.
					BGAppraisalDataId = CInt(db.ExecuteScalar(command))
				Else
					BGAppraisalDataId = CInt(db.ExecuteScalar(command, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this call owns it; under a caller transaction
				' the connection must stay open for the transaction's later commands and its
				' commit.
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Sub
		#End Region
		
		#Region "Update Methods"
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData) As Int32
			Return Update(psd_bgappraisaldata, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, transaction As System.Data.Common.DbTransaction) As Int32
			Return Update(psd_bgappraisaldata, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			Return Update(psd_bgappraisaldata, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, criteria As String) As Int32
			Return Update(psd_bgappraisaldata, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, criteria As String, connectionStringName As String) As Int32
			Return Update(psd_bgappraisaldata, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, criteria As String, transaction As System.Data.Common.DbTransaction) As Int32
			Return Update(psd_bgappraisaldata, criteria, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(psd_bgappraisaldata As psd_BGAppraisalData, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()
			
			' A comma is added before each assignment only when one is already there, so the list
			' never begins with a comma.
			If psd_bgappraisaldata.BankId.HasValue Then
				If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("BankId = {0}", db.BuildParameterName("BankId"))
			End If
			If psd_bgappraisaldata.BGAppraisalConfigId.HasValue Then
				If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("BGAppraisalConfigId = {0}", db.BuildParameterName("BGAppraisalConfigId"))
			End If
			' For a Nullable value, "Is nothing = false" is true exactly when AnalysisDate has a
			' value, so this test matches the HasValue tests above.
			If psd_bgappraisaldata.AnalysisDate Is nothing = false Then
				If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("AnalysisDate = {0}", db.BuildParameterName("AnalysisDate"))
			End If
			If psd_bgappraisaldata.DataValue IsNot Nothing Then
				If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("DataValue = {0}", db.BuildParameterName("DataValue"))
			End If
			
			' With no assignments, the method returns 0 rows affected and never reaches the
			' database, and no where clause is added to an empty set list.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Without criteria, the object's BGAppraisalDataId selects the row. With criteria, the
			' text is copied verbatim after "where", and the object's id is neither used nor added
			' as a parameter.
			If [String].IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  BGAppraisalDataId = {0}", db.BuildParameterName("BGAppraisalDataId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			' The statement head is inserted last, because the empty check above needs a builder
			' that holds only the assignments.
			sqlCommand.Insert(0, "update psd_BGAppraisalData set ")
			command = db.GetSqlStringCommand(sqlCommand.ToString())
			
			' Parameters are added under the same conditions that wrote their placeholders, so
			' every placeholder in the text has a value.
			If psd_bgappraisaldata.BankId.HasValue Then
				If psd_bgappraisaldata.BankId.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("BankId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("BankId"), DbType.Int32, psd_bgappraisaldata.BankId)
				End If
			End If
			If psd_bgappraisaldata.BGAppraisalConfigId.HasValue Then
				If psd_bgappraisaldata.BGAppraisalConfigId.Value = Int32.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("BGAppraisalConfigId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("BGAppraisalConfigId"), DbType.Int32, psd_bgappraisaldata.BGAppraisalConfigId)
				End If
			End If
			If psd_bgappraisaldata.AnalysisDate Is nothing = false Then
				If psd_bgappraisaldata.AnalysisDate.Value = DateTime.MinValue Then
					db.AddInParameter(command, db.BuildParameterName("AnalysisDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(command, db.BuildParameterName("AnalysisDate"), DbType.DateTime, psd_bgappraisaldata.AnalysisDate)
				End If
			End If
			If psd_bgappraisaldata.DataValue IsNot Nothing Then
				db.AddInParameter(command, db.BuildParameterName("DataValue"), DbType.String, psd_bgappraisaldata.DataValue)
			End If
			' The key parameter matches the placeholder that is written only on the no-criteria
			' path.
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("BGAppraisalDataId"), DbType.Int32, psd_bgappraisaldata.BGAppraisalDataId)
			End If
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the number of rows the update changed, which is 0
					' when nothing matched.
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function
		#End Region
		
		#Region "Delete Methods"
		
		Public Shared Function Delete(psd_bgappraisaldata As psd_BGAppraisalData) As Int32
			Return Delete(psd_bgappraisaldata, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(psd_bgappraisaldata As psd_BGAppraisalData, transaction As System.Data.Common.DbTransaction) As Int32
			Return Delete(psd_bgappraisaldata, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Delete(psd_bgappraisaldata As psd_BGAppraisalData, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			Return Delete(psd_bgappraisaldata, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Delete(criteria As String) As Int32
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Delete(criteria As String, connectionStringName As String) As Int32
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		
		Public Shared Function Delete(criteria As String, transaction As System.Data.Common.DbTransaction) As Int32
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' The entity is read only when criteria is empty, to take its BGAppraisalDataId. The
		''' criteria overloads pass Nothing for it, and for example Delete("BankId = 3") runs
		''' "delete from psd_BGAppraisalData where BankId = 3".
		''' </summary>
		Public Shared Function Delete(psd_bgappraisaldata As psd_BGAppraisalData, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Int32
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim command As DbCommand
			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from psd_BGAppraisalData")
			If [String].IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where BGAppraisalDataId =  {0}", db.BuildParameterName("BGAppraisalDataId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			command = db.GetSqlStringCommand(sqlCommand.ToString())
			If [String].IsNullOrEmpty(criteria) Then
				db.AddInParameter(command, db.BuildParameterName("BGAppraisalDataId"), DbType.Int32, psd_bgappraisaldata.BGAppraisalDataId)
			End If
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(command)
				Else
					Return db.ExecuteNonQuery(command, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
						command.Connection.Close()
					End If
				End If
			End Try
		End Function
		
		#End Region
		
		
		#Region "Synchronous retrieval of data"
		
		''' <summary>
		''' Criteria is added verbatim as the where clause with no parameters, so it must already be
		''' valid SQL for this table. An empty criteria returns every row.
		''' </summary>
		Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of psd_BGAppraisalData)
			Dim sqlCommand As String = "select * from psd_BGAppraisalData"
			If Not [String].IsNullOrEmpty(criteria) Then
				sqlCommand += " where " & criteria
			End If
			Dim db As Database
			If [String].IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dataReader As IDataReader = Nothing
			Try
				' BuildList reads the whole reader before the Finally block closes it, so the
				' returned list stays usable after the reader is gone.
				dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlCommand), IDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function
		
		Public Shared Function Retrieve() As List(Of psd_BGAppraisalData)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		
		Public Shared Function Retrieve(criteria As String) As List(Of psd_BGAppraisalData)
			Return Retrieve(criteria, string.Empty)
		End Function
		
		''' <summary>
		''' The key is formatted into criteria, so 42 becomes "BGAppraisalDataId = 42". The method
		''' returns Nothing when no row matches and otherwise the first row returned.
		''' </summary>
		Public Shared Function RetrieveByKey(bgappraisaldataid As Int32, connectionStringName As String) As psd_BGAppraisalData
			Dim lstpsd_BGAppraisalData As List(Of psd_BGAppraisalData) = Retrieve(String.Format("BGAppraisalDataId = {0}", bgappraisaldataid), connectionStringName)
			If lstpsd_BGAppraisalData.Count = 0 Then
				Return Nothing
			End If
			Return lstpsd_BGAppraisalData(0)
		End Function
		
		Public Shared Function RetrieveByKey(bgappraisaldataid As Int32) As psd_BGAppraisalData
			Return RetrieveByKey(bgappraisaldataid, String.Empty)
		End Function
		
		#End Region
		
		
		#Region "DataReader Method"
		
		''' <summary>
		''' Columns are read by name, so the select must return columns called BGAppraisalDataId,
		''' BankId, BGAppraisalConfigId, AnalysisDate and DataValue. A DBNull column leaves its
		''' property at Nothing, and objects are listed in the order the reader returns the rows.
		''' </summary>
		Private Shared Function BuildList(dataReader As IDataReader) As List(Of psd_BGAppraisalData)
			Dim lstpsd_BGAppraisalData As New List(Of psd_BGAppraisalData)()
			While dataReader.Read()
				Dim appraisalData As New psd_BGAppraisalData()
				
				If Not IsDBNull(dataReader("BGAppraisalDataId")) Then
					appraisalData.BGAppraisalDataId = CInt(dataReader("BGAppraisalDataId"))
				End If
				
				If Not IsDBNull(dataReader("BankId")) Then
					appraisalData.BankId = CInt(dataReader("BankId"))
				End If
				
				If Not IsDBNull(dataReader("BGAppraisalConfigId")) Then
					appraisalData.BGAppraisalConfigId = CInt(dataReader("BGAppraisalConfigId"))
				End If
				
				If Not IsDBNull(dataReader("AnalysisDate")) Then
					appraisalData.AnalysisDate = CDate(dataReader("AnalysisDate"))
				End If
				
				If Not IsDBNull(dataReader("DataValue")) Then
					appraisalData.DataValue = CStr(dataReader("DataValue"))
				End If
				
				lstpsd_BGAppraisalData.Add(appraisalData)
			End While
			
			Return lstpsd_BGAppraisalData
		End Function
		
		#End Region
		
		#Region "ToList and ToDataTable Method"
		
		''' <summary>
		''' An empty table returns Nothing, not an empty list. Each public property that
		''' GetProperties reports, inherited ones included, is filled from the column of the same
		''' name, so the table needs such a column for every property, and DBNull becomes Nothing.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of psd_BGAppraisalData)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim lsts_BGAppraisalData As New List(Of psd_BGAppraisalData)()
			' This first instance only supplies the type's property list; each row then gets a
			' fresh object.
			Dim s_BGAppraisalData As New psd_BGAppraisalData()
			Dim propertyInfos As PropertyInfo() = s_BGAppraisalData.[GetType]().GetProperties()
			Dim row As DataRow
			
			For dataRowIndex As Integer = 0 To dt.Rows.Count - 1
				row = dt.Rows(dataRowIndex)
				s_BGAppraisalData = New psd_BGAppraisalData()
				
				For Each info As PropertyInfo In propertyInfos
					If row(info.Name) Is DBNull.Value Then
						info.SetValue(s_BGAppraisalData, Nothing, Nothing)
					Else
						info.SetValue(s_BGAppraisalData, row(info.Name), Nothing)
					End If
				Next
				
				lsts_BGAppraisalData.Add(s_BGAppraisalData)
			Next
			
			s_BGAppraisalData = Nothing
			propertyInfos = Nothing
			
			Return lsts_BGAppraisalData
		End Function
		
		''' <summary>
		''' An empty list returns Nothing. Columns come from the properties of the first element's
		''' runtime type, in the order GetProperties gives them.
		''' </summary>
		Public Shared Function ToDataTable(psd_bgappraisaldataList As List(Of psd_BGAppraisalData)) As DataTable
			If psd_bgappraisaldataList.Count = 0 Then
				Return Nothing
			End If
			
			Dim propertyInfos As PropertyInfo() = psd_bgappraisaldataList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			
			For index As Integer = 0 To propertyInfos.Length - 1
				Dim info As PropertyInfo = propertyInfos(index)
				' DataColumn cannot take a Nullable type, so the inner type name is cut out of the
				' generic name: "System.Nullable`1[System.Int32]" loses everything before "[" and
				' its brackets to become "System.Int32". Type.GetType is then called without
				' throwing and ignoring case.
				If info.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
				End If
			Next
			
			Dim row As DataRow
			
			For index As Integer = 0 To psd_bgappraisaldataList.Count - 1
				Dim appraisalData As psd_BGAppraisalData = psd_bgappraisaldataList(index)
				row = dt.NewRow()
				For Each info As PropertyInfo In propertyInfos
					' A property holding Nothing is stored as DBNull, the value DataTable uses for
					' a missing value.
					If info.GetValue(appraisalData, Nothing) Is Nothing Then
						row(info.Name) = DBNull.Value
					Else
						row(info.Name) = info.GetValue(appraisalData, Nothing)
					End If
				Next
				
				dt.Rows.Add(row)
			Next
			
			row = Nothing
			propertyInfos = Nothing
			Return dt
		End Function
		
		#End Region
	End Class
End Namespace
