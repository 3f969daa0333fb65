Imports System.Data.Common
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

#Region " x_RDProvision_ReconsideredDalc "
	
	'''<summary>
    '''This class is created for simplifying Add, Update, Delete, Get and List operation for table 'x_RD Provision Reconsidered' .
    '''</summary>
	Public Class x_RDProvision_ReconsideredDalc
#Region " Insert Methods "
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered object of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered)
			Dim RdProvisionId As Int32 = 0
			Insert(x_rdprovision_reconsidered, Nothing, String.Empty, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered object of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal connectionStringName As String)
			Dim RdProvisionId As Int32 = 0
			Insert(x_rdprovision_reconsidered, Nothing, connectionStringName, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="RdProvisionId">RdProvisionId of type Int32 for x_RDProvision_Reconsidered.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByRef RdProvisionId As  Int32)
			Insert(x_rdprovision_reconsidered, Nothing, String.Empty, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		'''<param name="RdProvisionId">RdProvisionId of type Int32 for x_RDProvision_Reconsidered.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal connectionStringName As String, ByRef RdProvisionId As  Int32)
			Insert(x_rdprovision_reconsidered, Nothing, connectionStringName, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="transaction">The transaction in scope under which the insert operation is performed.</param>
		'''<param name="RdProvisionId">RdProvisionId of type Int32 for x_RDProvision_Reconsidered.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction, ByRef RdProvisionId As  Int32)
			Insert(x_rdprovision_reconsidered, transaction, String.Empty, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="transaction">The transaction in scope under which the insert operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim RdProvisionId As Int32 = 0
			Insert(x_rdprovision_reconsidered, transaction, connectionStringName, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
		'''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="transaction">The transaction in scope under which the insert operation is performed.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction)
			Dim RdProvisionId As Int32 = 0
			Insert(x_rdprovision_reconsidered, transaction, String.Empty, RdProvisionId)
		End Sub
	
		'''<summary>
        '''It inserts a row in the 'x_RD Provision Reconsidered' table.
        '''</summary>
		'''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be inserted.</param>
		'''<param name="transaction">The transaction in scope under which the insert operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		'''<param name="RdProvisionId">RdProvisionId of type Int32 for x_RDProvision_Reconsidered.</param>
		Public Overloads Shared Sub Insert(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RdProvisionId As  Int32)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim dbCommandWrapper As DbCommand
			Dim sqlCommand As New StringBuilder
			sqlCommand.Append("insert into x_RDProvision_Reconsidered(")
			sqlCommand.Append("[AccountHeadId], [AccountId], [Interest], [ToDate], [PostInterest], [Posted], [PostingType], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Interest"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PostInterest"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Posted"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PostingType"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
			sqlCommand.Append(" select scope_identity()")	
			dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString)
			Dim objAccountHeadId As Object
			If x_rdprovision_reconsidered.AccountHeadId.HasValue Then
				objAccountHeadId = x_rdprovision_reconsidered.AccountHeadId
			Else 
				objAccountHeadId = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountHeadId"), DbType.Int32, objAccountHeadId)
			Dim objAccountId As Object
			If x_rdprovision_reconsidered.AccountId.HasValue Then
				objAccountId = x_rdprovision_reconsidered.AccountId
			Else 
				objAccountId = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountId"), DbType.Int32, objAccountId)
			Dim objInterest As Object
			If x_rdprovision_reconsidered.Interest.HasValue Then
				objInterest = x_rdprovision_reconsidered.Interest
			Else 
				objInterest = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Interest"), DbType.Decimal, objInterest)
			Dim objToDate As Object
			If x_rdprovision_reconsidered.ToDate.HasValue AndAlso x_rdprovision_reconsidered.ToDate.Value <> DateTime.MinValue Then
				objToDate = x_rdprovision_reconsidered.ToDate
			Else 
				objToDate = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("ToDate"), DbType.DateTime, objToDate)
			Dim objPostInterest As Object
			If x_rdprovision_reconsidered.PostInterest.HasValue Then
				objPostInterest = x_rdprovision_reconsidered.PostInterest
			Else 
				objPostInterest = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("PostInterest"), DbType.Boolean, objPostInterest)
			Dim objPosted As Object
			If x_rdprovision_reconsidered.Posted.HasValue Then
				objPosted = x_rdprovision_reconsidered.Posted
			Else 
				objPosted = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Posted"), DbType.Boolean, objPosted)
			Dim objPostingType As Object
			If x_rdprovision_reconsidered.PostingType IsNot Nothing Then
				objPostingType = x_rdprovision_reconsidered.PostingType
			Else 
				objPostingType = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("PostingType"), DbType.String, objPostingType)
			Dim objCreatedBy As Object
			If x_rdprovision_reconsidered.CreatedBy.HasValue Then
				objCreatedBy = x_rdprovision_reconsidered.CreatedBy
			Else 
				objCreatedBy = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)
			Dim objCreatedOn As Object
			If x_rdprovision_reconsidered.CreatedOn.HasValue AndAlso x_rdprovision_reconsidered.CreatedOn.Value <> DateTime.MinValue Then
				objCreatedOn = x_rdprovision_reconsidered.CreatedOn
			Else 
				objCreatedOn = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)
			Dim objLastModifiedBy As Object
			If x_rdprovision_reconsidered.LastModifiedBy.HasValue Then
				objLastModifiedBy = x_rdprovision_reconsidered.LastModifiedBy
			Else 
				objLastModifiedBy = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objLastModifiedBy)
			Dim objLastModifiedOn As Object
			If x_rdprovision_reconsidered.LastModifiedOn.HasValue AndAlso x_rdprovision_reconsidered.LastModifiedOn.Value <> DateTime.MinValue Then
				objLastModifiedOn = x_rdprovision_reconsidered.LastModifiedOn
			Else 
				objLastModifiedOn = DBNull.Value
			End If
			db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)			
			Try			
				If transaction Is Nothing Then
					RdProvisionId= CInt(db.ExecuteScalar(dbCommandWrapper))
				Else 
					RdProvisionId= CInt(db.ExecuteScalar(dbCommandWrapper, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally 
				If transaction Is Nothing AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
					dbCommandWrapper.Connection.Close()
				End If
			End Try
		End Sub
#End Region 'Insert Methods
	
#Region " Update Methods "
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered) As Integer
			Return Update(x_rdprovision_reconsidered, Nothing, Nothing, String.Empty)
		End Function
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="transaction">The transaction in scope under which the update operation is performed.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction) As Integer
			Return Update(x_rdprovision_reconsidered, Nothing, transaction, String.Empty)
		End Function
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="transaction">The transaction in scope under which the update operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_rdprovision_reconsidered, Nothing, transaction, connectionStringName)
		End Function
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="criteria">The condition which indicates which record to be updated. Example: "Id = 5".</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal criteria As String) As Integer
			Return Update(x_rdprovision_reconsidered, criteria, Nothing, String.Empty)
		End Function
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="criteria">The condition which indicates which record to be updated. Example: "Id = 5".</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Update(x_rdprovision_reconsidered, criteria, Nothing, connectionStringName)
		End Function
	
		'''<summary>
        '''It updates a record in the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="criteria">The condition which indicates which record to be updated. Example: "Id = 5".</param>
		'''<param name="transaction">The transaction in scope under which the update operation is performed.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_rdprovision_reconsidered, criteria, transaction, String.Empty)
		End Function
	
		'''<summary>
		'''It updates a record in the 'x_RD Provision Reconsidered' table.
		'''</summary>
		'''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be updated.</param>
		'''<param name="criteria">The condition which indicates which record to be updated. Example: "Id = 5".</param>
		'''<param name="transaction">The transaction in scope under which the update operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Update(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
	
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim dbCommandWrapper As DbCommand
			Dim sqlCommand As New StringBuilder
			If x_rdprovision_reconsidered.AccountHeadId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
			End If
			If x_rdprovision_reconsidered.AccountId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
			End If
			If x_rdprovision_reconsidered.Interest IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("Interest = {0}", db.BuildParameterName("Interest"))
			End If
			If x_rdprovision_reconsidered.ToDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
			End If
			If x_rdprovision_reconsidered.PostInterest IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("PostInterest = {0}", db.BuildParameterName("PostInterest"))
			End If
			If x_rdprovision_reconsidered.Posted IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("Posted = {0}", db.BuildParameterName("Posted"))
			End If
			If x_rdprovision_reconsidered.PostingType IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("PostingType = {0}", db.BuildParameterName("PostingType"))
			End If
			If x_rdprovision_reconsidered.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If x_rdprovision_reconsidered.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If x_rdprovision_reconsidered.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			If x_rdprovision_reconsidered.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End if
				sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sqlCommand.Length = 0 Then
				Return 0
			End If

			if String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  RdProvisionId = {0}", db.BuildParameterName("RdProvisionId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End if
			sqlCommand.Insert(0, "update x_RDProvision_Reconsidered set ")
			dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString)
			If x_rdprovision_reconsidered.AccountHeadId IsNot Nothing Then
				If x_rdprovision_reconsidered.AccountHeadId = Int32.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_rdprovision_reconsidered.AccountHeadId)
				End If
			End If
			If x_rdprovision_reconsidered.AccountId IsNot Nothing Then
				If x_rdprovision_reconsidered.AccountId = Int32.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("AccountId"), DbType.Int32, x_rdprovision_reconsidered.AccountId)
				End If
			End If
			If x_rdprovision_reconsidered.Interest IsNot Nothing Then
				If x_rdprovision_reconsidered.Interest = Decimal.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Interest"), DbType.Decimal, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Interest"), DbType.Decimal, x_rdprovision_reconsidered.Interest)
				End If
			End If
			If x_rdprovision_reconsidered.ToDate IsNot Nothing Then
				If x_rdprovision_reconsidered.ToDate = DateTime.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("ToDate"), DbType.DateTime, x_rdprovision_reconsidered.ToDate)
				End If
			End If
			If x_rdprovision_reconsidered.PostInterest IsNot Nothing Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("PostInterest"), DbType.Boolean, x_rdprovision_reconsidered.PostInterest)
				End If
			If x_rdprovision_reconsidered.Posted IsNot Nothing Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("Posted"), DbType.Boolean, x_rdprovision_reconsidered.Posted)
				End If
			If x_rdprovision_reconsidered.PostingType IsNot Nothing Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("PostingType"), DbType.String, x_rdprovision_reconsidered.PostingType)
				End If
			If x_rdprovision_reconsidered.CreatedBy IsNot Nothing Then
				If x_rdprovision_reconsidered.CreatedBy = Int32.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedBy"), DbType.Int32, x_rdprovision_reconsidered.CreatedBy)
				End If
			End If
			If x_rdprovision_reconsidered.CreatedOn IsNot Nothing Then
				If x_rdprovision_reconsidered.CreatedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_rdprovision_reconsidered.CreatedOn)
				End If
			End If
			If x_rdprovision_reconsidered.LastModifiedBy IsNot Nothing Then
				If x_rdprovision_reconsidered.LastModifiedBy = Int32.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_rdprovision_reconsidered.LastModifiedBy)
				End If
			End If
			If x_rdprovision_reconsidered.LastModifiedOn IsNot Nothing Then
				If x_rdprovision_reconsidered.LastModifiedOn = DateTime.MinValue Then
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else 
					db.AddInParameter(dbCommandWrapper, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_rdprovision_reconsidered.LastModifiedOn)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommandWrapper, db.BuildParameterName("RdProvisionId"), DbType.Int32, x_rdprovision_reconsidered.RdProvisionId)
			End If
	
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommandWrapper)
				Else 
					Return db.ExecuteNonQuery(dbCommandWrapper, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally 
				If transaction Is Nothing AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
					dbCommandWrapper.Connection.Close()
				End If
			End Try
		End Function
	
#End Region 'Update Methods
	
#Region " Delete Methods "
	
		'''<summary>
        '''It deletes a record from the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be deleted.</param>
		Public Overloads Shared Function Delete(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered) As Integer
			Return Delete(x_rdprovision_reconsidered, Nothing, Nothing, String.Empty)
		End Function
	
		'''<summary>
        '''It deletes a record from the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be deleted.</param>
		'''<param name="transaction">The transaction in scope under which the delete operation is performed.</param>
		Public Overloads Shared Function Delete(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_rdprovision_reconsidered, Nothing, transaction, String.Empty)
		End Function
	
		'''<summary>
        '''It deletes a record from the 'x_RD Provision Reconsidered' table.
        '''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be deleted.</param>
		'''<param name="transaction">The transaction in scope under which the delete operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Delete(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_rdprovision_reconsidered, Nothing, transaction, connectionStringName)
		End Function
	
		'''<summary>
		'''It deletes one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
		'''</summary>
		'''<param name="criteria">The condition which indicates which record(s) to be deleted. Example: "Id = 5".</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function
	
		'''<summary>
		'''It deletes one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
		'''</summary>
		'''<param name="criteria">The condition which indicates which record(s) to be deleted. Example: "Id = 5".</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
	
		'''<summary>
		'''It deletes one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
		'''</summary>
		'''<param name="criteria">The condition which indicates which record(s) to be deleted. Example: "Id = 5".</param>
		'''<param name="transaction">The transaction in scope under which the delete operation is performed.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
	
		'''<summary>
		'''It deletes one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
		'''</summary>
        '''<param name="x_rdprovision_reconsidered">x_rdprovision_reconsidered of type 'x_RDProvision_Reconsidered' to be deleted.</param>
		'''<param name="criteria">The condition which indicates which record(s) to be deleted. Example: "Id = 5".</param>
		'''<param name="transaction">The transaction in scope under which the delete operation is performed.</param>
		'''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Delete(ByVal x_rdprovision_reconsidered As x_RDProvision_Reconsidered, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim dbCommandWrapper As DbCommand
			Dim sqlCommand As New StringBuilder
			sqlCommand.AppendFormat("delete from x_RDProvision_Reconsidered")
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat(" where RdProvisionId =  {0}", db.BuildParameterName("RdProvisionId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			dbCommandWrapper = db.GetSqlStringCommand(sqlCommand.ToString)
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommandWrapper, db.BuildParameterName("RdProvisionId"), DbType.Int32, x_rdprovision_reconsidered.RdProvisionId)
			End If
	
			Try
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(dbCommandWrapper)
				Else 
					Return db.ExecuteNonQuery(dbCommandWrapper, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally 
				If transaction Is Nothing AndAlso Not dbCommandWrapper.Connection Is Nothing AndAlso dbCommandWrapper.Connection.State = ConnectionState.Open Then
					dbCommandWrapper.Connection.Close()
				End If
			End Try
		End Function
	
#End Region 'Delete Methods
	
#Region " Retrieve Methods "
	
		'''<summary>
         '''It retrieves one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
         '''</summary>
          '''<param name="criteria">The condition which indicates which record(s) to be retrieved. Example: "Id = 5".</param>
          '''<param name="connectionStringName">Name of the connection string in the config file.</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String,ByVal connectionStringName As String) As List(Of x_RDProvision_Reconsidered)
			Dim _SELECT_COMMAND As String = "select * from x_RDProvision_Reconsidered"
			If Not String.IsNullOrEmpty(criteria) Then
				_SELECT_COMMAND &= " where " & criteria
			End If
	
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
	
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader =CType(db.ExecuteReader(CommandType.Text, _SELECT_COMMAND), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function
	
		'''<summary>
        '''It retrieves all the records from the 'x_RD Provision Reconsidered' table.
        '''</summary>
		Public Overloads Shared Function Retrieve() As List(Of x_RDProvision_Reconsidered)
			Return Retrieve(String.Empty, String.Empty)
		End Function
	
		'''<summary>
		'''It retrieves one or more record from the 'x_RD Provision Reconsidered' table which match the specified criteria.
		'''</summary>
		'''<param name="criteria">The condition which indicates which record(s) to be retrieved. Example: "Id = 5".</param>
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_RDProvision_Reconsidered)
			Return Retrieve(criteria, String.Empty)
		End Function
	
		'''<summary>
        '''It returns an object of type 'x_RDProvision_Reconsidered'.
        '''</summary>
        '''<param name="connectionStringName">Name of the connection string in the config file.</param>
		''' <param name="rdprovisionid">Primary Key.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal rdprovisionid As Int32 ,ByVal connectionStringName As String) As x_RDProvision_Reconsidered
			Dim results As List(Of x_RDProvision_Reconsidered) = Retrieve(String.Format("RdProvisionId = {0}", rdprovisionid), connectionStringName)
			If results.Count = 0 Then
				Return Nothing
			Else 
				Return results(0)
			End If
		End Function
	
		'''<summary>
        '''It returns an object of type 'x_RDProvision_Reconsidered'.
        '''</summary>
        ''' <param name="rdprovisionid">Primary Key.</param>
		Public Overloads Shared Function RetrieveByKey(ByVal rdprovisionid As Int32) As x_RDProvision_Reconsidered
			Return RetrieveByKey(rdprovisionid,String.Empty)
		End Function
	
#End Region
	
		Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_RDProvision_Reconsidered)
			Dim results As New List(Of x_RDProvision_Reconsidered)
			Dim x_rdprovision_reconsidered As x_RDProvision_Reconsidered
			While dataReader.Read()
	
				x_rdprovision_reconsidered = New x_RDProvision_Reconsidered
	
				If (Not IsDBNull(dataReader("RdProvisionId"))) Then
					x_rdprovision_reconsidered.RdProvisionId = CInt((dataReader("RdProvisionId")))
				End If
				If (Not IsDBNull(dataReader("AccountHeadId"))) Then
					x_rdprovision_reconsidered.AccountHeadId = CInt((dataReader("AccountHeadId")))
				End If
				If (Not IsDBNull(dataReader("AccountId"))) Then
					x_rdprovision_reconsidered.AccountId = CInt((dataReader("AccountId")))
				End If
				If (Not IsDBNull(dataReader("Interest"))) Then
					x_rdprovision_reconsidered.Interest = CDec((dataReader("Interest")))
				End If
				If (Not IsDBNull(dataReader("ToDate"))) Then
					x_rdprovision_reconsidered.ToDate = CDate((dataReader("ToDate")))
				End If
				If (Not IsDBNull(dataReader("PostInterest"))) Then
					x_rdprovision_reconsidered.PostInterest = CBool((dataReader("PostInterest")))
				End If
				If (Not IsDBNull(dataReader("Posted"))) Then
					x_rdprovision_reconsidered.Posted = CBool((dataReader("Posted")))
				End If
				If (Not IsDBNull(dataReader("PostingType"))) Then
					x_rdprovision_reconsidered.PostingType = CStr((dataReader("PostingType")))
				End If
				If (Not IsDBNull(dataReader("CreatedBy"))) Then
					x_rdprovision_reconsidered.CreatedBy = CInt((dataReader("CreatedBy")))
				End If
				If (Not IsDBNull(dataReader("CreatedOn"))) Then
					x_rdprovision_reconsidered.CreatedOn = CDate((dataReader("CreatedOn")))
				End If
				If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
					x_rdprovision_reconsidered.LastModifiedBy = CInt((dataReader("LastModifiedBy")))
				End If
				If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
					x_rdprovision_reconsidered.LastModifiedOn = CDate((dataReader("LastModifiedOn")))
				End If

				results.Add(x_rdprovision_reconsidered)
			End While
			Return results
	
		End Function
	
		'''<summary>
		''' This method maps the data in the DataTable to a collection of objects of type x_RDProvision_Reconsidered.
		'''</summary>
		''' <param name="dt">DataTable with the data to be mapped.</param>
		''' <returns>List of objects of type x_RDProvision_Reconsidered.</returns>
		public overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_RDProvision_Reconsidered)
			if dt.Rows.Count = 0 Then
				Return Nothing
			Else
				Dim results As New List(Of x_RDProvision_Reconsidered)
				Dim x_rdprovision_reconsidered As x_RDProvision_Reconsidered
				Dim dr As DataRow
				Dim properties() As System.Reflection.PropertyInfo
				x_rdprovision_reconsidered = New x_RDProvision_Reconsidered
				properties = x_rdprovision_reconsidered.GetType().GetProperties()
				Dim i As Integer
				For i = 0 To dt.Rows.Count -1
					dr = dt.Rows(i)
					x_rdprovision_reconsidered = New x_RDProvision_Reconsidered
					for each field As System.Reflection.PropertyInfo In properties
						If dr(field.Name) Is DBNull.Value Then
							field.SetValue(x_rdprovision_reconsidered, Nothing, Nothing)
						Else
							field.SetValue(x_rdprovision_reconsidered, dr(field.Name), Nothing)
						End If
					Next
					results.Add(x_rdprovision_reconsidered)
				Next
				x_rdprovision_reconsidered = Nothing
				properties = Nothing
				Return results
			End if
		End Function
		
		'''<summary>
		''' This method maps the data in the list of objects of type x_RDProvision_Reconsidered to a DataTable.
		'''</summary>
		''' <param name="x_rdprovision_reconsideredList">List of objects of type x_RDProvision_Reconsidered.</param>
		''' <returns>DataTable with the data from the list.</returns>
		public Overloads Shared Function ToDataTable(ByVal x_rdprovision_reconsideredList As List(Of x_RDProvision_Reconsidered)) As DataTable
			if x_rdprovision_reconsideredList.Count = 0 Then
				Return Nothing
			else
				Dim properties() As System.Reflection.PropertyInfo = x_rdprovision_reconsideredList(0).GetType().GetProperties()
				Dim dt As New DataTable()
				Dim dr As DataRow
				Dim i As Integer = 0 
				For  i=0 To properties.Length - 1 
					Dim field As System.Reflection.PropertyInfo = properties(i)
					If field.PropertyType.IsGenericType Then
						dt.Columns.Add( New DataColumn(field.Name, Type.GetType(field.PropertyType.ToString().Substring(field.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "") , false , True)))
					else
						dt.Columns.Add( New DataColumn(field.Name, field.PropertyType))
					End If
				Next


				For  i=0 To x_rdprovision_reconsideredList.Count - 1 
					Dim x_rdprovision_reconsidered As x_RDProvision_Reconsidered = x_rdprovision_reconsideredList(i)
					dr = dt.NewRow()
					For  j As Integer = 0 To properties.Length - 1 
						Dim field As System.Reflection.PropertyInfo = properties(j)
						if field.GetValue(x_rdprovision_reconsidered, Nothing) Is Nothing Then
							dr(field.Name) = DBNull.Value
						Else
							dr(field.Name) = field.GetValue(x_rdprovision_reconsidered, Nothing)
						End If
					Next
					dt.Rows.Add(dr)
				Next
				dr = Nothing
				properties = Nothing
				Return dt
			end if
		End Function
	
	End Class
#End Region
   
End Namespace
