Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
	Public Class p_MaxCreditAmountDalc



#Region "Insert Overloads"

		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>

		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount)
			Dim newId As Integer = 0
			Insert(p_maxcreditamount, DirectCast(Nothing, DbTransaction), String.Empty, newId)
		End Sub
		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal connectionStringName As String)
			Dim newId As Integer = 0
			Insert(p_maxcreditamount, DirectCast(Nothing, DbTransaction), connectionStringName, newId)
		End Sub
		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="MaxCreditAmountId">Passed MaxCreditAmountId as ref parameter for getting newly inserted 'MaxCreditAmountId'</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByRef MaxCreditAmountId As Integer)
			Insert(p_maxcreditamount, DirectCast(Nothing, DbTransaction), String.Empty, MaxCreditAmountId)
		End Sub

		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		''' <param name="MaxCreditAmountId">Passed MaxCreditAmountId as ref parameter for getting newly inserted 'MaxCreditAmountId'</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal connectionStringName As String, ByRef MaxCreditAmountId As Integer)
			Insert(p_maxcreditamount, DirectCast(Nothing, DbTransaction), connectionStringName, MaxCreditAmountId)
		End Sub
		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		''' <param name="MaxCreditAmountId">Passed MaxCreditAmountId as ref parameter for getting newly inserted 'MaxCreditAmountId'</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction, ByRef MaxCreditAmountId As Integer)
			Insert(p_maxcreditamount, DirectCast(transaction, DbTransaction), String.Empty, MaxCreditAmountId)
		End Sub
		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim newId As Integer = 0
			Insert(p_maxcreditamount, DirectCast(transaction, DbTransaction), connectionStringName, newId)
		End Sub
		''' <summary>
		''' This method inserts a record into the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to insert into p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction)
			Dim newId As Integer = 0
			Insert(p_maxcreditamount, DirectCast(transaction, DbTransaction), String.Empty, newId)
		End Sub

        Public Shared Sub Insert(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MaxCreditAmountId As Integer)


                Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand

			Dim sqlCommand As New StringBuilder()
			sqlCommand.Append("insert into p_MaxCreditAmount(")
            sqlCommand.Append("[CreditTypeId], [Amount], [ApplicableDate], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("CreditTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim valueCreditTypeId As Object
			If p_maxcreditamount.CreditTypeId.HasValue Then
				valueCreditTypeId = p_maxcreditamount.CreditTypeId
			Else
				valueCreditTypeId = System.DBNull.Value
			End If
            db.AddInParameter(cmd, db.BuildParameterName("CreditTypeId"), DbType.Int32, valueCreditTypeId)
            Dim valueAmount As Object
            If p_maxcreditamount.Amount.HasValue Then
                valueAmount = p_maxcreditamount.Amount
            Else
                valueAmount = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, valueAmount)
            Dim valueApplicableDate As Object
            If p_maxcreditamount.ApplicableDate.HasValue Then
                valueApplicableDate = p_maxcreditamount.ApplicableDate
            Else
                valueApplicableDate = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, valueApplicableDate)
            Dim valueRemarks As Object
            If Not p_maxcreditamount.Remarks Is Nothing Then
                valueRemarks = p_maxcreditamount.Remarks
            Else
                valueRemarks = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, valueRemarks)
            Dim valueStatus As Object
            If p_maxcreditamount.Status.HasValue Then
                valueStatus = p_maxcreditamount.Status
            Else
                valueStatus = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, valueStatus)
            Dim valueCreatedBy As Object
            If p_maxcreditamount.CreatedBy.HasValue Then
                valueCreatedBy = p_maxcreditamount.CreatedBy
            Else
                valueCreatedBy = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, valueCreatedBy)
            Dim valueCreatedOn As Object
            If p_maxcreditamount.CreatedOn.HasValue Then
                valueCreatedOn = p_maxcreditamount.CreatedOn
            Else
                valueCreatedOn = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, valueCreatedOn)
            Dim valueLastModifiedBy As Object
            If p_maxcreditamount.LastModifiedBy.HasValue Then
                valueLastModifiedBy = p_maxcreditamount.LastModifiedBy
            Else
                valueLastModifiedBy = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, valueLastModifiedBy)
            Dim valueLastModifiedOn As Object
            If p_maxcreditamount.LastModifiedOn.HasValue Then
                valueLastModifiedOn = p_maxcreditamount.LastModifiedOn
            Else
                valueLastModifiedOn = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, valueLastModifiedOn)

			Try
				If (transaction Is Nothing) Then
					MaxCreditAmountId = CInt(db.ExecuteScalar(cmd))
				Else
					MaxCreditAmountId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch e As Exception
				' Bubble the error to the caller
				Throw e
			Finally
				If (transaction Is Nothing) Then
					' Close this connection only as its not participating in a transaction
					If Not cmd.Connection Is Nothing AndAlso _
					cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
        End Sub
#End Region

#Region "Update Overloads"

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">A record to update in p_MaxCreditAmount</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount) As Integer
			Return Update(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction) As Integer
			Return Update(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(transaction, DbTransaction), String.Empty)
		End Function

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(transaction, DbTransaction), connectionStringName)
		End Function
		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		''' <param name="criteria">Additional Search Criteria</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal criteria As String) As Integer
			Return Update(p_maxcreditamount, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(p_maxcreditamount, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
		End Function

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		''' <param name="criteria">Additional Search Criteria</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(p_maxcreditamount, criteria, DirectCast(transaction, DbTransaction), String.Empty)
		End Function

		''' <summary>
		''' This method Updates a record in the p_MaxCreditAmount table using a transaction.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to update in p_MaxCreditAmount</param>
		Public Shared Function Update(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

			Dim cmd As DbCommand


			Dim sqlCommand As New StringBuilder()

			If p_maxcreditamount.CreditTypeId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreditTypeId = {0}", db.BuildParameterName("CreditTypeId"))
			End If
			If p_maxcreditamount.Amount.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
			End If
			If p_maxcreditamount.ApplicableDate.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
			End If
			If Not p_maxcreditamount.Remarks Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If p_maxcreditamount.Status.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
			End If
			If p_maxcreditamount.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If p_maxcreditamount.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If p_maxcreditamount.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If p_maxcreditamount.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
					If sqlCommand.Length = 0 Then
						Return 0
					End If

					If String.IsNullOrEmpty(criteria) Then
						sqlCommand.AppendFormat("  where  MaxCreditAmountId = {0}", db.BuildParameterName("MaxCreditAmountId"))
					Else
						sqlCommand.AppendFormat(" where {0}", criteria)
					End If

					Dim sqlQuery As String = sqlCommand.ToString()
					sqlCommand = New StringBuilder()
			sqlCommand.Append("update p_MaxCreditAmount set ")
			sqlCommand.Append(sqlQuery)

			cmd = db.GetSqlStringCommand(sqlCommand.ToString())

			If p_maxcreditamount.CreditTypeId.HasValue Then
				If p_maxcreditamount.CreditTypeId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreditTypeId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreditTypeId"), DbType.Int32, p_maxcreditamount.CreditTypeId.Value)
				End If
			End If
			If p_maxcreditamount.Amount.HasValue Then
				If p_maxcreditamount.Amount.Value = Decimal.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, p_maxcreditamount.Amount.Value)
				End If
			End If
			If p_maxcreditamount.ApplicableDate.HasValue Then
				If p_maxcreditamount.ApplicableDate.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_maxcreditamount.ApplicableDate.Value)
				End If
			End If
			If Not p_maxcreditamount.Remarks Is Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_maxcreditamount.Remarks)
			End If
			If p_maxcreditamount.Status.HasValue Then
				If p_maxcreditamount.Status.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_maxcreditamount.Status.Value)
				End If
			End If
			If p_maxcreditamount.CreatedBy.HasValue Then
				If p_maxcreditamount.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_maxcreditamount.CreatedBy.Value)
				End If
			End If
			If p_maxcreditamount.CreatedOn.HasValue Then
				If p_maxcreditamount.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_maxcreditamount.CreatedOn.Value)
				End If
			End If
			If p_maxcreditamount.LastModifiedBy.HasValue Then
				If p_maxcreditamount.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_maxcreditamount.LastModifiedBy.Value)
				End If
			End If
			If p_maxcreditamount.LastModifiedOn.HasValue Then
				If p_maxcreditamount.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_maxcreditamount.LastModifiedOn.Value)
				End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("MaxCreditAmountId"), DbType.Int32, p_maxcreditamount.MaxCreditAmountId)
			End If

            Dim result As Integer
			Try
				If (transaction Is Nothing) Then
                    result = db.ExecuteNonQuery(cmd)
				Else
					result = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch e As Exception
				' Bubble the error to the caller
				Throw e
			Finally
				If (transaction Is Nothing) Then
					' Close this connection only as its not participating in a transaction
					If Not cmd.Connection Is Nothing AndAlso _
					cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
            Return result

		End Function

#End Region

		#Region "Delete Overloads"

		''' <summary>
		''' This method Deletes a specified record from the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to delete from p_MaxCreditAmount.</param>
		Public Shared Function Delete(ByVal p_maxcreditamount As p_MaxCreditAmount) As Integer
			Return Delete(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(Nothing, DbTransaction), String.Empty)
		End Function
		''' <summary>
		''' This method Deletes a specified record from the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to delete from p_MaxCreditAmount.</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		Public Shared Function Delete(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction) As Integer
			Return Delete(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(transaction, DbTransaction), String.Empty)
		End Function
		''' <summary>
		''' This method Deletes a specified record from the p_MaxCreditAmount table.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to delete from p_MaxCreditAmount.</param>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Function Delete(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(p_maxcreditamount, DirectCast(Nothing, String), DirectCast(transaction, DbTransaction), connectionStringName)
		End Function
		''' <summary>
		''' This method Deletes records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(DirectCast(Nothing, p_MaxCreditAmount), criteria, DirectCast(Nothing, DbTransaction), String.Empty)
		End Function

		''' <summary>
		''' This method Deletes records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(DirectCast(Nothing, p_MaxCreditAmount), criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
		End Function
		''' <summary>
		''' This method Deletes records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		''' <param name="transaction">A System.Data.Common.DbTransaction object.</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(DirectCast(Nothing, p_MaxCreditAmount), criteria, DirectCast(transaction, DbTransaction), String.Empty)
		End Function
		''' <summary>
		''' This method Deletes records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		''' <param name="p_maxcreditamount">The object to delete from p_MaxCreditAmount.</param>
		Public Shared Function Delete(ByVal p_maxcreditamount As p_MaxCreditAmount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If
			Dim cmd As DbCommand

			Dim sqlCommand As New StringBuilder()
			sqlCommand.AppendFormat("delete from p_MaxCreditAmount")
					If String.IsNullOrEmpty(criteria) Then
						sqlCommand.AppendFormat(" where MaxCreditAmountId =  {0}", db.BuildParameterName("MaxCreditAmountId"))
					Else
						sqlCommand.AppendFormat(" where {0}", criteria)
					End If
			cmd = db.GetSqlStringCommand(sqlCommand.ToString())

					If String.IsNullOrEmpty(criteria) Then
						db.AddInParameter(cmd, db.BuildParameterName("MaxCreditAmountId"), DbType.Int32, p_maxcreditamount.MaxCreditAmountId)
					End If

			Dim result As Integer
			Try
				If (transaction Is Nothing) Then
					result = db.ExecuteNonQuery(cmd)
				Else
					result = db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch e As Exception
				' Bubble the error to the caller
				Throw e
			Finally
				If (transaction Is Nothing) Then
					' Close this connection only as its not participating in a transaction
					If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
			Return result
		End Function

		#End Region

		#Region "Retrieve Overloads"

		''' <summary>
		''' This method retrieves records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_MaxCreditAmount)
			Dim sqlQuery As String = "select * from p_MaxCreditAmount"
			If Not String.IsNullOrEmpty(criteria) Then
				sqlQuery += " where " & criteria
			End If

				Dim db As Database
				If String.IsNullOrEmpty(connectionStringName) Then
					db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
				Else
					db = DatabaseFactory.CreateDatabase(connectionStringName)
				End If

			Dim dataReader As DbDataReader = Nothing

			Try
					dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
					Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		''' <summary>
		''' This method retrieves all records from the p_MaxCreditAmount table.
		''' </summary>
		Public Shared Function Retrieve() As List(Of p_MaxCreditAmount)
			Return Retrieve(String.Empty, String.Empty)
		End Function
		''' <summary>
		''' This method retrieves records from the p_MaxCreditAmount table according to a specified criteria.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_MaxCreditAmount)
			Return Retrieve(criteria, String.Empty)
		End Function
		''' <summary>
		''' This method retrieves a record from the p_MaxCreditAmount table according to the specified arguments
		''' </summary>
		''' <param name="connectionStringName">Name of the connection string in configuration file.</param>
		''' <param name="maxcreditamountid"></param>
		Public Shared Function RetrieveByKey(ByVal maxcreditamountid As Integer, ByVal connectionStringName As String) As p_MaxCreditAmount
			Dim p_maxcreditamountList As List(Of p_MaxCreditAmount) = Retrieve(String.Format("MaxCreditAmountId = {0}", maxcreditamountid), connectionStringName)

			If p_maxcreditamountList.Count = 0 Then
				Return Nothing
			End If

			Return p_maxcreditamountList(0)
		End Function
		''' <summary>
		''' This method retrieves a record from the p_MaxCreditAmount table according to the specified arguments
		''' </summary>
		''' <param name="maxcreditamountid"></param>
		Public Shared Function RetrieveByKey(ByVal maxcreditamountid As Integer) As p_MaxCreditAmount
			Return RetrieveByKey(maxcreditamountid, String.Empty)
		End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_MaxCreditAmount)
            Dim p_maxcreditamountList As New List(Of p_MaxCreditAmount)

            Dim record As p_MaxCreditAmount = Nothing
            Do While dataReader.Read()
                record = New p_MaxCreditAmount()
                If Not IsDBNull(dataReader("MaxCreditAmountId")) Then
                    record.MaxCreditAmountId = DirectCast(dataReader("MaxCreditAmountId"), Integer)
                End If
                If Not IsDBNull(dataReader("CreditTypeId")) Then
                    record.CreditTypeId = DirectCast(dataReader("CreditTypeId"), Integer)
                End If
                If Not IsDBNull(dataReader("Amount")) Then
                    record.Amount = DirectCast(dataReader("Amount"), Decimal)
                End If
                If Not IsDBNull(dataReader("ApplicableDate")) Then
                    record.ApplicableDate = DirectCast(dataReader("ApplicableDate"), Date)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    record.Remarks = DirectCast(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    record.Status = DirectCast(dataReader("Status"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    record.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    record.CreatedOn = DirectCast(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    record.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    record.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), Date)
                End If
                p_maxcreditamountList.Add(record)
            Loop

            Return p_maxcreditamountList
        End Function

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_MaxCreditAmount)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim p_maxcreditamountList As New List(Of p_MaxCreditAmount)
            Dim record As p_MaxCreditAmount = New p_MaxCreditAmount()
            Dim dr As DataRow
            Dim props() As System.Reflection.PropertyInfo = record.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                record = New p_MaxCreditAmount()
                For Each pi As System.Reflection.PropertyInfo In props
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(record, Nothing, Nothing)
                    Else
                        pi.SetValue(record, dr(pi.Name), Nothing)
                    End If
                Next
                p_maxcreditamountList.Add(record)
            Next
            record = Nothing
            props = Nothing
            Return p_maxcreditamountList
        End Function

        Public Shared Function ToDataTable(ByVal p_maxcreditamountList As List(Of p_MaxCreditAmount)) As DataTable
            If p_maxcreditamountList.Count = 0 Then
                Return Nothing
            End If
            Dim props() As System.Reflection.PropertyInfo = p_maxcreditamountList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()

            For i As Integer = 0 To props.Length - 1
                Dim pi As System.Reflection.PropertyInfo = props(i)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next
            Dim dr As DataRow
            For i As Integer = 0 To p_maxcreditamountList.Count - 1

                Dim record As p_MaxCreditAmount = p_maxcreditamountList(i)
                dr = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In props
                    If pi.GetValue(record, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(record, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            Return dt
        End Function

#End Region



	End Class
End Namespace
