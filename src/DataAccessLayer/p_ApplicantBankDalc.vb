Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic



Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
	Public Class p_ApplicantBankDalc
		#Region "Insert Overloads"
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank)
			Insert(p_applicantbank,Nothing,String.Empty,0)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, connectionStringName as String)
			Insert(p_applicantbank,Nothing,connectionStringName,0)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="ApplicantBankId">Returns the newly inserted identity value.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, ByRef ApplicantBankId As Integer)
			Insert(p_applicantbank,Nothing,String.Empty,ApplicantBankId)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="ApplicantBankId">Returns the newly inserted identity value.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, connectionStringName as String, ByRef ApplicantBankId As Integer)
			Insert(p_applicantbank,Nothing, connectionStringName,ApplicantBankId)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="ApplicantBankId">Returns the newly inserted identity value.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction, ByRef ApplicantBankId As Integer)
			Insert(p_applicantbank, transaction,String.Empty,ApplicantBankId)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="transaction">A valid DbTransaction object.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction, connectionStringName as String)
			Insert(p_applicantbank, transaction, connectionStringName,0)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="transaction">A valid DbTransaction object.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction)
			Insert(p_applicantbank, transaction,String.Empty,0)
		End Sub
		''' <summary>
		''' Inserts a p_ApplicantBank object into the database table.
		''' </summary>
		''' <param name="ApplicantBankId">Returns the newly inserted identity value.</param>
		'''<remarks> 
		''' Thrown when an error occured in inserting the object.
		''' </remarks>
		Public Shared Sub Insert(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction, connectionStringName as String, ByRef ApplicantBankId As Integer)
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)

			Dim cmd As Common.DbCommand
			Dim insertId as Object
			Dim sqlCmd As New StringBuilder()

			sqlCmd.Append("insert into p_ApplicantBank(")
			sqlCmd.Append("[ApplicantId], [BankName], [AccountNo], [AccountType], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCmd.Append(") values( ")
			sqlCmd.AppendFormat("{0}", db.BuildParameterName("ApplicantId"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("BankName"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("AccountNo"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("AccountType"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCmd.Append(")")

			sqlCmd.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())

			If p_applicantbank.ApplicantId.hasvalue Then insertId = p_applicantbank.ApplicantId else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32 ,insertId)
			If p_applicantbank.BankName IsNot Nothing Then insertId = p_applicantbank.BankName else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String ,insertId)
			If p_applicantbank.AccountNo IsNot Nothing Then insertId = p_applicantbank.AccountNo else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("AccountNo"), DbType.String ,insertId)
			If p_applicantbank.AccountType IsNot Nothing Then insertId = p_applicantbank.AccountType else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("AccountType"), DbType.String ,insertId)
			If p_applicantbank.Remarks IsNot Nothing Then insertId = p_applicantbank.Remarks else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String ,insertId)
			If p_applicantbank.CreatedBy.hasvalue Then insertId = p_applicantbank.CreatedBy else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32 ,insertId)
			If p_applicantbank.CreatedOn.HasValue AndAlso p_applicantbank.CreatedOn.Value <> DateTime.MinValue Then insertId = p_applicantbank.CreatedOn else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime ,insertId)
			If p_applicantbank.LastModifiedBy.hasvalue Then insertId = p_applicantbank.LastModifiedBy else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32 ,insertId)
			If p_applicantbank.LastModifiedOn.HasValue AndAlso p_applicantbank.LastModifiedOn.Value <> DateTime.MinValue Then insertId = p_applicantbank.LastModifiedOn else insertId = DBNull.Value
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime ,insertId)

			Try
				If transaction Is Nothing Then
					ApplicantBankId = CInt(db.ExecuteScalar(cmd))
				Else
					ApplicantBankId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Sub
		#End Region


		#Region "Update Overloads"
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank) as Integer
			Return Update(p_applicantbank, Nothing,Nothing,String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction) as Integer
			Return Update(p_applicantbank, Nothing, transaction,String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction, connectionStringName as String) as Integer
			Return Update(p_applicantbank, Nothing, transaction,connectionStringName)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, criteria as String) as Integer
			Return Update(p_applicantbank,criteria,Nothing,String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, criteria as String,connectionStringName as String) as Integer
			Return Update(p_applicantbank,criteria,Nothing,connectionStringName)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, criteria as String, transaction As Common.DbTransaction) as Integer
			Return Update(p_applicantbank, criteria, transaction,String.Empty)
		End Function
		''' <summary>
		''' Updates a record in the p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in updating the record.
		''' </remarks>
		Public Shared Function Update(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, criteria as String, transaction As Common.DbTransaction, connectionStringName as String) as Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
			
			Dim cmd As Common.DbCommand

			Dim sqlCmd As New StringBuilder()

			If p_applicantbank.ApplicantId.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("ApplicantId = {0}", db.BuildParameterName("ApplicantId"))
			End If
			If p_applicantbank.BankName IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("BankName = {0}", db.BuildParameterName("BankName"))
			End If
			If p_applicantbank.AccountNo IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("AccountNo = {0}", db.BuildParameterName("AccountNo"))
			End If
			If p_applicantbank.AccountType IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("AccountType = {0}", db.BuildParameterName("AccountType"))
			End If
			If p_applicantbank.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
			End If
			If p_applicantbank.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If p_applicantbank.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If p_applicantbank.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If p_applicantbank.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then sqlCmd.Append(", ")
				sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCmd.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat("  where  ApplicantBankId = {0}", db.BuildParameterName("ApplicantBankId"))
			Else
				sqlCmd.AppendFormat(" where {0}",criteria)
			End If

			sqlCmd.Insert(0, "update p_ApplicantBank set ")

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())

			If p_applicantbank.ApplicantId.HasValue Then
				If p_applicantbank.ApplicantId.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("ApplicantId"), DbType.Int32, p_applicantbank.ApplicantId)
				End If
			End If
			If p_applicantbank.BankName IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("BankName"), DbType.String, p_applicantbank.BankName)
			End If
			If p_applicantbank.AccountNo IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("AccountNo"), DbType.String, p_applicantbank.AccountNo)
			End If
			If p_applicantbank.AccountType IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("AccountType"), DbType.String, p_applicantbank.AccountType)
			End If
			If p_applicantbank.Remarks IsNot Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_applicantbank.Remarks)
			End If
			If p_applicantbank.CreatedBy.HasValue Then
				If p_applicantbank.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_applicantbank.CreatedBy)
				End If
			End If
			If p_applicantbank.CreatedOn.HasValue Then
				if p_applicantbank.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_applicantbank.CreatedOn)
				End if
			End If
			If p_applicantbank.LastModifiedBy.HasValue Then
				If p_applicantbank.LastModifiedBy.Value = Int32.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_applicantbank.LastModifiedBy)
				End If
			End If
			If p_applicantbank.LastModifiedOn.HasValue Then
				if p_applicantbank.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_applicantbank.LastModifiedOn)
				End if
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantBankId"), DbType.Int32, p_applicantbank.ApplicantBankId)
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
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Function
		#End Region

 
		#Region "Delete Overloads"
		''' <summary>
		''' Deletes a record from the p_ApplicantBank table by its primary key.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank) as Integer
			Return Delete(p_applicantbank, Nothing, Nothing,String.Empty)
		End Function
		''' <summary>
		''' Deletes a record from the p_ApplicantBank table by its primary key.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction) as Integer
			Return Delete(p_applicantbank, Nothing, transaction,String.Empty)
		End Function
		''' <summary>
		''' Deletes a record from the p_ApplicantBank table by its primary key.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, transaction As Common.DbTransaction, connectionStringName as String) as Integer
			Return Delete(p_applicantbank, Nothing, transaction,connectionStringName)
		End Function
		''' <summary>
		''' Deletes records from the p_ApplicantBank table that match the criteria.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(criteria as String) as Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
		''' <summary>
		''' Deletes records from the p_ApplicantBank table that match the criteria.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(criteria as String, connectionStringName as String) as Integer
			Return Delete(Nothing, criteria, Nothing,connectionStringName)
		End Function
		''' <summary>
		''' Deletes records from the p_ApplicantBank table that match the criteria.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(criteria as String, transaction As Common.DbTransaction) as Integer
			Return Delete(Nothing, criteria, transaction,String.Empty)
		End Function
		''' <summary>
		''' Deletes records from the p_ApplicantBank table by primary key or by the criteria.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in deleting the record.
		''' </remarks>
		Public Shared Function Delete(p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank, criteria as String, transaction As Common.DbTransaction, connectionStringName as String) as Integer
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)

			Dim cmd As Common.DbCommand
			Dim sqlCmd As New StringBuilder()

			sqlCmd.AppendFormat("delete from p_ApplicantBank")

			If String.IsNullOrEmpty(criteria) Then
				sqlCmd.AppendFormat(" where ApplicantBankId =  {0}",db.BuildParameterName("ApplicantBankId"))
			Else
				sqlCmd.AppendFormat(" where {0}",criteria)
			End If

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())

			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("ApplicantBankId"), DbType.Int32, p_applicantbank.ApplicantBankId)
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
				If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try

		End Function
		#End Region


		#Region "Business Methods"

		''' <summary>
		''' Retrieves records from the p_ApplicantBank table by supplying the WHERE clause.
		''' </summary>
		''' <param name="criteria">A valid SQL where clause.</param>
		'''<remarks> 
		''' Thrown when an error occured while retrieving records
		''' </remarks>
		Public Shared Function Retrieve(criteria as String, connectionStringName as String) as List(of Pelravia.Bank.Model.p_ApplicantBank)
			Dim sqlCmd As String = "select * from p_ApplicantBank"
			If Not String.IsNullOrEmpty(criteria) Then sqlCmd += " where " + criteria
			Dim db As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text,sqlCmd)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
			End Try
		End Function


		''' <summary>
		''' Retrieves all records from the  p_ApplicantBank table.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured while retrieving records
		''' </remarks>
		public Shared Function Retrieve() as List(of Pelravia.Bank.Model.p_ApplicantBank)
			Dim p_applicantbankList As List(of Pelravia.Bank.Model.p_ApplicantBank) = Retrieve(String.Empty,String.Empty)
			Return p_applicantbankList
		End Function
		''' <summary>
		''' Retrieves records from the  p_ApplicantBank table by supplying the WHERE clause.
		''' </summary>
		''' <param name="criteria">A valid SQL where clause.</param>
		'''<remarks> 
		''' Thrown when an error occured while retrieving records
		''' </remarks>
		public Shared Function Retrieve(criteria as String) as List(of Pelravia.Bank.Model.p_ApplicantBank)
			Dim p_applicantbankList As List(of Pelravia.Bank.Model.p_ApplicantBank) = Retrieve(criteria,String.Empty)
			Return p_applicantbankList
		End Function


		''' <summary>
		''' Retrieves a record from the  p_ApplicantBank table by its primary key.
		''' </summary>
		''' <returns>Returns a single object instance.</returns>
		''' <param name="applicantbankid">The primary key value.</param>
		'''<remarks> 
		''' Thrown when an error occured in retrieving the object.
		''' </remarks>
		Public Shared Function RetrieveByKey(applicantbankid as Integer, connectionStringName as String) as Pelravia.Bank.Model.p_ApplicantBank
			Dim p_applicantbankList As List(of Pelravia.Bank.Model.p_ApplicantBank) = Retrieve(String.Format("ApplicantBankId = {0}",applicantbankid),connectionStringName)
			If p_applicantbankList.Count = 0 Then Return Nothing Else Return p_applicantbankList(0)
		End Function
		''' <summary>
		''' Retrieves a record from the  p_ApplicantBank table by its primary key.
		''' </summary>
		''' <returns>Returns a single object instance.</returns>
		''' <param name="applicantbankid">The primary key value.</param>
		'''<remarks> 
		''' Thrown when an error occured in retrieving the object.
		''' </remarks>
		Public Shared Function RetrieveByKey(applicantbankid as Integer) as Pelravia.Bank.Model.p_ApplicantBank
			Return RetrieveByKey(applicantbankid,String.Empty)
		End Function
		#End Region


		#Region "BuildList Overloads"
		''' <summary>
		''' Builds a list of p_ApplicantBank objects.
		''' </summary>
		'''<remarks> 
		''' Thrown when an error occured in building the list.
		''' </remarks>
		Private Shared Function BuildList(dataReader As DbDataReader) as List(of Pelravia.Bank.Model.p_ApplicantBank)
			Dim p_applicantbankList As New List(of Pelravia.Bank.Model.p_ApplicantBank)
			Dim p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank
			
			While dataReader.Read()
				p_applicantbank = New Pelravia.Bank.Model.p_ApplicantBank()

				If not dataReader("ApplicantBankId") Is DBNull.Value Then p_applicantbank.ApplicantBankId = CInt(dataReader("ApplicantBankId"))

				If not dataReader("ApplicantId") Is DBNull.Value Then p_applicantbank.ApplicantId = CInt(dataReader("ApplicantId"))

				If not dataReader("BankName") Is DBNull.Value Then p_applicantbank.BankName = CType(dataReader("BankName"), String)

				If not dataReader("AccountNo") Is DBNull.Value Then p_applicantbank.AccountNo = CType(dataReader("AccountNo"), String)

				If not dataReader("AccountType") Is DBNull.Value Then p_applicantbank.AccountType = CType(dataReader("AccountType"), String)

				If not dataReader("Remarks") Is DBNull.Value Then p_applicantbank.Remarks = CType(dataReader("Remarks"), String)

				If not dataReader("CreatedBy") Is DBNull.Value Then p_applicantbank.CreatedBy = CInt(dataReader("CreatedBy"))

				If not dataReader("CreatedOn") Is DBNull.Value Then p_applicantbank.CreatedOn = CDate(dataReader("CreatedOn"))

				If not dataReader("LastModifiedBy") Is DBNull.Value Then p_applicantbank.LastModifiedBy = CInt(dataReader("LastModifiedBy"))

				If not dataReader("LastModifiedOn") Is DBNull.Value Then p_applicantbank.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

				p_applicantbankList.Add(p_applicantbank)
			End While
			Return p_applicantbankList
		End Function
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.p_ApplicantBank)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim p_applicantbankList As New List(Of Pelravia.Bank.Model.p_ApplicantBank)


			Dim p_applicantbankObj As New Pelravia.Bank.Model.p_ApplicantBank
			Dim myProperties() As Reflection.PropertyInfo = p_applicantbankObj.GetType().GetProperties()

			For i As Integer = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(i)
				p_applicantbankObj = New Pelravia.Bank.Model.p_ApplicantBank
				For Each prop As System.Reflection.PropertyInfo In myProperties
					If dr(prop.Name) Is DBNull.Value Then prop.SetValue(p_applicantbankObj, Nothing, Nothing) Else prop.SetValue(p_applicantbankObj, dr(prop.Name), Nothing)
				Next
				p_applicantbankList.Add(p_applicantbankObj)
			Next

			p_applicantbankObj = Nothing
			myProperties = Nothing
			Return p_applicantbankList
		End Function
		#End Region

		#Region "Data Type Conversion"
		public Shared Function ToDataTable(p_applicantbankList As List(Of Pelravia.Bank.Model.p_ApplicantBank)) As DataTable
			If p_applicantbankList.Count = 0 Then Return Nothing
			Dim myProperties() As Reflection.PropertyInfo = p_applicantbankList.Item(0).GetType.GetProperties

			Dim dt As New DataTable
			Dim dr As DataRow

			For i As Integer = 0 To myProperties.Length - 1
				Dim pi As Reflection.PropertyInfo = myProperties(i)
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
			Next
			For i As Integer = 0 To p_applicantbankList.Count - 1
				Dim p_applicantbank As Pelravia.Bank.Model.p_ApplicantBank = p_applicantbankList.Item(i)
				dr = dt.NewRow
				For j As Integer = 0 To myProperties.Length - 1
					Dim pi As Reflection.PropertyInfo = myProperties(j)
					If pi.GetValue(p_applicantbank, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(p_applicantbank, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next
			dr = Nothing
			myProperties = Nothing
			Return dt
		End Function
		#End Region
	End Class
End Namespace
