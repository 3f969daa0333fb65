Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

namespace DataAccessLayer
    '''<summary>
    ''' Class that implements data access functionality for t_AppraisalParameter
    '''</summary>
    Public Class t_AppraisalParameterDalc
    
    #Region "Insert Methods"
        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter)
            Dim dummy As Integer = 0
            Insert(t_appraisalparameter,Nothing, String.Empty, dummy)
        End Sub
        
        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter, ByVal connectionStringName as String)
            Dim dummy As Integer = 0
            Insert(t_appraisalparameter,Nothing, connectionStringName, dummy)
        End Sub
        
        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="AppraisalParameterId">Primary key of the newly inserted record.</param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter,ByRef AppraisalParameterId As Integer)
            Insert(t_appraisalparameter,Nothing, String.Empty, AppraisalParameterId)
        End Sub
        
        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="AppraisalParameterId">Primary key of the newly inserted record.</param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter, ByVal connectionStringName as String,ByRef AppraisalParameterId As Integer)
            Insert(t_appraisalparameter,Nothing, connectionStringName, AppraisalParameterId)
        End Sub
        
        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="AppraisalParameterId">Primary key of the newly inserted record.</param>
        '''	<param name="transaction"></param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction ,ByRef AppraisalParameterId As Integer)
            Insert(t_appraisalparameter,transaction, string.Empty, AppraisalParameterId)
        End Sub

        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="transaction"></param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim dummy As Integer = 0
            Insert (t_appraisalparameter, transaction, connectionStringName, dummy)
        End Sub

        '''	<summary>
        '''	Creates a new instance of the t_AppraisalParameter class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="transaction"></param>
       Public Shared Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction)
            Dim dummy As Integer = 0
            Insert (t_appraisalparameter, transaction, String.Empty, dummy)
        End Sub
        
        
        '''	<summary>
        '''	Creates a new instance of the <see cref="t_AppraisalParameter"/> class and populates it with the specified values.
        '''	</summary>
        '''	<param name="t_appraisalparameter">Represents the instance of t_AppraisalParameter to create</param>
        '''	<param name="transaction"></param>
        '''	<param name="connectionStringName"></param>
        '''	<param name="AppraisalParameterId"></param>
       Public Shared  Sub Insert(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction, ByVal connectionStringName As String,ByRef AppraisalParameterId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim commandText As New StringBuilder


            commandText.Append("insert into t_AppraisalParameter(")
            commandText.Append("[Description], [IsTextField], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            commandText.Append(") values( ")
            commandText.AppendFormat("{0}", db.BuildParameterName("Description"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("IsTextField"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            commandText.Append(")")

            commandText.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(commandText.ToString())

            Dim auxt_AppraisalParameterDescription As Object
			If Not t_appraisalparameter.Description Is Nothing Then
				auxt_AppraisalParameterDescription = t_appraisalparameter.Description
			Else
				auxt_AppraisalParameterDescription = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, auxt_AppraisalParameterDescription)
            Dim auxt_AppraisalParameterIsTextField As Object
			If t_appraisalparameter.IsTextField.HasValue then
				auxt_AppraisalParameterIsTextField = t_appraisalparameter.IsTextField
			Else
				auxt_AppraisalParameterIsTextField = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsTextField"), DbType.Boolean, auxt_AppraisalParameterIsTextField)
            Dim auxt_AppraisalParameterCreatedBy As Object
			If t_appraisalparameter.CreatedBy.HasValue then
				auxt_AppraisalParameterCreatedBy = t_appraisalparameter.CreatedBy
			Else
				auxt_AppraisalParameterCreatedBy = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, auxt_AppraisalParameterCreatedBy)
            Dim auxt_AppraisalParameterCreatedOn As Object
			If t_appraisalparameter.CreatedOn.HasValue AndAlso t_appraisalparameter.CreatedOn.Value <> DateTime.MinValue then
				auxt_AppraisalParameterCreatedOn = t_appraisalparameter.CreatedOn
			Else
				auxt_AppraisalParameterCreatedOn = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, auxt_AppraisalParameterCreatedOn)
            Dim auxt_AppraisalParameterLastModifiedBy As Object
			If t_appraisalparameter.LastModifiedBy.HasValue then
				auxt_AppraisalParameterLastModifiedBy = t_appraisalparameter.LastModifiedBy
			Else
				auxt_AppraisalParameterLastModifiedBy = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, auxt_AppraisalParameterLastModifiedBy)
            Dim auxt_AppraisalParameterLastModifiedOn As Object
			If t_appraisalparameter.LastModifiedOn.HasValue AndAlso t_appraisalparameter.LastModifiedOn.Value <> DateTime.MinValue then
				auxt_AppraisalParameterLastModifiedOn = t_appraisalparameter.LastModifiedOn
			Else
				auxt_AppraisalParameterLastModifiedOn = DBNull.Value
			End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, auxt_AppraisalParameterLastModifiedOn)
            Try
                If transaction Is Nothing Then
                    AppraisalParameterId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    AppraisalParameterId = CInt((db.ExecuteScalar(dbCommand, transaction)))
                End If


            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
        
        
    #End Region
    
    #Region "Update Methods"
    
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter) As Integer 
            return Update(t_appraisalparameter,Nothing, Nothing, string.Empty)
        End Function
        
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction) As Integer 
            return Update(t_appraisalparameter,Nothing, transaction, string.Empty)
        End Function 
        
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer 
            return Update(t_appraisalparameter,Nothing, transaction, connectionStringName)
        End Function 
        
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal criteria As String) As Integer 
            return Update(t_appraisalparameter,criteria, Nothing, string.Empty)
        End Function
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<param name="connectionStringName">Connection string to be used as a target database.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal criteria As String, ByVal connectionStringName As String) As Integer 
            return Update(t_appraisalparameter,criteria, Nothing, connectionStringName)
		End Function 

		'''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal criteria As String, ByVal transaction As DbTransaction) As Integer 
            return Update(t_appraisalparameter,criteria,  transaction, string.Empty)
        End Function
        
    
        '''	<summary>
        '''	Updates an existing t_AppraisalParameter object in the database
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be updated.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns>Returns the number of affected rows.</returns>
       Public Shared Function Update(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer 
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim commandText As New StringBuilder

			If Not t_appraisalparameter.Description Is Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If
           If t_appraisalparameter.IsTextField.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("IsTextField = {0}", db.BuildParameterName("IsTextField"))
            End If
           If t_appraisalparameter.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
           If t_appraisalparameter.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
           If t_appraisalparameter.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
           If t_appraisalparameter.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then
                    commandText.Append(", ")
                End If
                commandText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If commandText.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                commandText.AppendFormat("  where  AppraisalParameterId = {0}", db.BuildParameterName("AppraisalParameterId"))

			Else
				commandText.AppendFormat(" where {0}", criteria)

            End If

			commandText.Insert(0, "update t_AppraisalParameter set ")
            dbCommand = db.GetSqlStringCommand(commandText.ToString())

            If Not t_appraisalparameter.Description Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, t_appraisalparameter.Description)
            End If
           If t_appraisalparameter.IsTextField.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsTextField"), DbType.Boolean, t_appraisalparameter.IsTextField)
            End If
           If t_appraisalparameter.CreatedBy.HasValue Then
                If t_appraisalparameter.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_appraisalparameter.CreatedBy)
                End If
            End If
           If t_appraisalparameter.CreatedOn.HasValue Then
                If t_appraisalparameter.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_appraisalparameter.CreatedOn)
                End If
            End If
           If t_appraisalparameter.LastModifiedBy.HasValue Then
                If t_appraisalparameter.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_appraisalparameter.LastModifiedBy)
                End If
            End If
           If t_appraisalparameter.LastModifiedOn.HasValue Then
                If t_appraisalparameter.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_appraisalparameter.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, t_appraisalparameter.AppraisalParameterId)
			End If


            Try
                If transaction Is Nothing Then
                    return db.ExecuteNonQuery(dbCommand)
                Else
                    return db.ExecuteNonQuery(dbCommand, transaction)
                End If


            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
        
    #End Region
    
    #Region "Delete Methods"
        
        '''	<overloads>
        '''	Deletes an instance of the t_AppraisalParameter class from the database.
        '''	</overloads>
        '''	<summary>
        '''	Deletes an instance of the <see cref="t_AppraisalParameter"/> class.
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be deleted.</param>
        '''	<returns></returns>
		Public Shared Function Delete(ByVal t_appraisalparameter As t_AppraisalParameter ) As Integer
		   return Delete(t_appraisalparameter,Nothing, Nothing, string.Empty)
        End Function
    
        
        '''	<summary>
        '''	Deletes an instance of the <see cref="t_AppraisalParameter"/> class using the supplied transaction.
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be deleted.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns></returns>
		Public Shared Function Delete(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction) As Integer 
            Return Delete(t_appraisalparameter,Nothing, transaction, string.Empty)
        End Function
    
        
        '''	<summary>
        '''	Deletes an instance of the <see cref="t_AppraisalParameter"/> class using the supplied transaction.
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be deleted.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<param name="connectionStringName"></param>
        '''	<returns></returns>
		Public Shared Function Delete(ByVal t_appraisalparameter As t_AppraisalParameter ,ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(t_appraisalparameter,Nothing, transaction, connectionStringName)
        End Function
    
        
        '''	<summary>
        '''	Deletes instances of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</summary>
        '''	<param name="criteria">Specifies the condition to delete the record</param>
        '''	<returns></returns>
		Public Shared Function Delete( ByVal criteria As String) As Integer
           return Delete(Nothing, criteria, Nothing, string.Empty)
		End Function 
		
		'''	<summary>
        '''	Deletes instances of the t_AppraisalParameter class from the database.
        '''	</summary>
        '''	<param name="criteria">Specifies the condition to delete the record</param>
        '''	<param name="connectionStringName">Connection string to be used. </param>
        '''	<returns>Returns the number of affected rows.</returns>
		Public Shared Function Delete( ByVal criteria As String ,ByVal connectionStringName As String ) As Integer
           return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function 

		'''	<summary>
        '''	Deletes an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</summary>
        '''	<param name="criteria">The criteria that is used to delete a subset of records.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<returns></returns>
       Public Shared Function Delete(ByVal criteria As String ,ByVal transaction As DbTransaction) As Integer 
            return Delete(Nothing, criteria, transaction, string.Empty)
        End Function
    
    
        '''	<summary>
        '''	Deletes an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</summary>
        '''	<param name="t_appraisalparameter">An instance of <see cref="t_AppraisalParameter"/> class that needs to be deleted.</param>
        '''	<param name="criteria">The criteria that is used to delete a subset of records.</param>
        '''	<param name="transaction">Transaction object that needs to be used during the operation.</param>
        '''	<param name="connectionStringName"></param>
        '''	<returns></returns>
		Public Shared Function Delete(ByVal t_appraisalparameter As t_AppraisalParameter, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim commandText As New StringBuilder
            commandText.AppendFormat("delete from t_AppraisalParameter")
            
            If String.IsNullOrEmpty(criteria) Then
				commandText.AppendFormat(" where AppraisalParameterId =  {0}", db.BuildParameterName("AppraisalParameterId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(commandText.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalParameterId"), DbType.Int32, t_appraisalparameter.AppraisalParameterId)
            End If
            
            
            Try
                If transaction Is Nothing Then
                    return db.ExecuteNonQuery(dbCommand)
                Else
                    return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
    
    #End Region
    
    #Region "Select Methods"
    
        '''	<overloads>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</overloads>
        '''	<summary>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</summary>
        '''	<param name="criteria">The criteria that is used to retrieve a subset of records.</param>
        '''	<param name="connectionStringName">Connection String to be used to connect to the target database. </param>
        '''	<returns></returns>
		Public Shared Function Retrieve( ByVal criteria As String ,ByVal connectionStringName As String) As List(Of t_AppraisalParameter)

            Dim commandText As String = "select * from t_AppraisalParameter"
            If Not String.IsNullOrEmpty(criteria) Then
                commandText &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
                return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not (dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function 
    
        '''	<overloads>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</overloads>
        '''	<summary>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class.
        '''	</summary>
		Public Shared Function Retrieve() As List(Of t_AppraisalParameter)
            Return Retrieve(String.Empty, String.Empty)
        End Function
	
        '''	<overloads>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</overloads>
        '''	<summary>
        '''	Retrieves an instance of the <see cref="t_AppraisalParameter"/> class using the supplied criteria.
        '''	</summary>
        '''	<param name="criteria">The criteria that is used to retrieve a subset of records.</param>
        '''	<returns></returns>
       Public Shared Function Retrieve(ByVal criteria As String ) As List(Of t_AppraisalParameter)
            Return Retrieve(criteria, String.Empty)
        End Function
        
    
        '''	<param name="appraisalparameterid">Primary key.</param>
        '''	<param name="connectionStringName">Connection string to be used to connect to the target database. </param>
       Public Shared Function RetrieveByKey(ByVal appraisalparameterid As Integer, ByVal connectionStringName as String) As t_AppraisalParameter
            Dim criteria As String = String.Format("AppraisalParameterId = {0}",appraisalparameterid)
            Dim tList As List(Of t_AppraisalParameter) = Retrieve(criteria, connectionStringName)

            If tList.Count = 0 Then
                Return Nothing
            End If
            Return tList(0)
        End Function 
        
        '''	<param name="appraisalparameterid">Primary key.</param>
       Public Shared Function RetrieveByKey(ByVal appraisalparameterid As Integer) As t_AppraisalParameter
            Return RetrieveByKey(appraisalparameterid, String.Empty)
        End Function
    
    #End Region
    
    #Region "Utility Functions"
        '''	<summary>
        '''	Builds the list.
        '''	</summary>
        '''	<param name="dataReader"></param>
        '''	<returns></returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_AppraisalParameter)
            Dim objList As New List(Of t_AppraisalParameter)
            Do While dataReader.Read()
                Dim tt_AppraisalParameter As New t_AppraisalParameter()
  
                If Not IsDBNull(dataReader("AppraisalParameterId")) Then
                    tt_AppraisalParameter.AppraisalParameterId = CType(dataReader("AppraisalParameterId"), Int32)
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    tt_AppraisalParameter.Description = CType(dataReader("Description"), String)
                End If
                If Not IsDBNull(dataReader("IsTextField")) Then
                    tt_AppraisalParameter.IsTextField = CType(dataReader("IsTextField"), Boolean)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    tt_AppraisalParameter.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    tt_AppraisalParameter.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    tt_AppraisalParameter.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    tt_AppraisalParameter.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                objList.Add(tt_AppraisalParameter)
            Loop
            Return objList
        End Function


        '''	<summary>
        '''	Gets the List<t_AppraisalParameter> from Data Table
        '''	</summary>
        '''	<param name="dt">DataTable as input</param>
        '''	<returns>List<t_AppraisalParameter></returns>
		Public Shared Function ToListOfObjects(dt as DataTable) As List(Of t_AppraisalParameter)
			If (dt.Rows.Count = 0) Then
				Return Nothing
			End If

			Dim t_appraisalparameterList As List(Of t_AppraisalParameter) = New List(Of t_AppraisalParameter)()	
			Dim appraisalParameter As t_AppraisalParameter
			
			Dim dr As DataRow
		    Dim i As Integer
		    
			Dim props() As Reflection.PropertyInfo 	

			appraisalParameter = new t_AppraisalParameter()
   	        props = appraisalParameter.GetType().GetProperties()
		    
		    For i = 0 to dt.Rows.Count - 1 Step 1		    
    	        dr = dt.Rows(i)
	        	appraisalParameter = new t_AppraisalParameter()

				For Each prop As Reflection.PropertyInfo In props			        
					If dr(prop.Name) Is DBNull.Value Then
						prop.SetValue(appraisalParameter, Nothing, Nothing)						
					Else
						prop.SetValue(appraisalParameter, dr(prop.Name), Nothing)
					End If
				Next	        	 
	        	t_appraisalparameterList.Add(appraisalParameter)
		    Next

			appraisalParameter = Nothing
			props = Nothing
		    
		    
			Return t_appraisalparameterList
		End Function
    
        '''	<summary>
        '''	Converts to datatable.
        '''	</summary>
        '''	<param name="t_appraisalparameterList">The list of</param>
        '''	<returns></returns>
		Public Shared Function ToDataTable(ByVal t_appraisalparameterList As List(of t_AppraisalParameter)) As DataTable

			If (t_appraisalparameterList.Count = 0) Then
				Return Nothing
			End If

			Dim props() As Reflection.PropertyInfo = t_appraisalparameterList(0).GetType().GetProperties()	
			Dim t As DataTable = New DataTable()
		    
		    Dim i As Integer = 0
		    Do While i < props.Length
    		    Dim prop As Reflection.PropertyInfo = props(i)

				If (prop.PropertyType.IsGenericType) Then
					t.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					t.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
				End If

		        i = i + 1
		    Loop
		    
		    Dim dr As DataRow
		    i = 0
		    Do While i < t_appraisalparameterList.Count
    	        Dim appraisalParameter As t_AppraisalParameter = t_appraisalparameterList(i)
	        	dr = t.NewRow()		   		           
		           
    	        Dim j As Integer = 0 
    	        Do While j < props.Length 
	        	    Dim prop As Reflection.PropertyInfo = props(j)
						If prop.GetValue(appraisalParameter, Nothing) Is Nothing Then
							dr(prop.Name) = DBNull.Value
						Else
							dr(prop.Name) = prop.GetValue(appraisalParameter, Nothing)
						End If
			        j = j + 1 
			    Loop
				
	        	t.Rows.Add(dr)
	        	i = i + 1
		    Loop
		    
		    dr = Nothing
		    props = Nothing
			Return t
		End Function
        
    #End Region
    
    End Class 
End Namespace
