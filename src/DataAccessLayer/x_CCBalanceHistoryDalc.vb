Imports System 
Imports System.Collections.Generic
Imports System.Text 
Imports System.Data 
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data 
Imports Pelravia.Bank.Model 
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer

''' <summary>
''' This class is used as the data access layer of table x_CCBalanceHistory.
''' </summary>
Public Class x_CCBalanceHistoryDalc



#Region "CRUD Operations"
    
    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary>
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param> 
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory)
        Insert(x_ccbalancehistory, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary>
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal connectionStringName As String)
        Insert(x_ccbalancehistory, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="CCBalanceHistoryId">This out parameters give the newly inserted Identity value in table 'CCBalanceHistoryId'.</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByRef CCBalanceHistoryId As Int32)
        Insert(x_ccbalancehistory, Nothing, String.Empty, CCBalanceHistoryId)
    End Sub

    
    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param> 
    ''' <param name="CCBalanceHistoryId">This out parameters give the newly inserted Identity value in table 'CCBalanceHistoryId'.</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal connectionStringName As String, ByRef CCBalanceHistoryId As Int32)
        Insert(x_ccbalancehistory, Nothing, connectionStringName, CCBalanceHistoryId)
    End Sub

    
    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="transaction">pass the transaction object or null</param>
    ''' <param name="CCBalanceHistoryId">This out parameters give the newly inserted Identity value in table 'CCBalanceHistoryId'.</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction, ByRef CCBalanceHistoryId As Int32)
        Insert(x_ccbalancehistory, transaction, String.Empty, CCBalanceHistoryId)
    End Sub

    
    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param> 
    ''' <param name="transaction">pass the transaction object or null</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_ccbalancehistory, transaction, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="transaction">pass the transaction object or null</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction)
        Insert(x_ccbalancehistory, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' This method is used to insert a value in table x_CCBalanceHistory 
    ''' </summary> 
    ''' <param name="x_ccbalancehistory">object of x_CCBalanceHistory which need to be inserted.</param>
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param> 
    ''' <param name="transaction">pass the transaction object or null</param>
    ''' <param name="CCBalanceHistoryId">This out parameters give the newly inserted Identity value in table 'CCBalanceHistoryId'.</param>
    Public Shared Sub Insert(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CCBalanceHistoryId As Int32)
        Dim db as Database  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand
        Dim sqlCommand As String
        Dim oValObj As Object
        Dim batchSqlCommand As StringBuilder = New StringBuilder
        batchSqlCommand.Append( "insert into x_CCBalanceHistory(")
        batchSqlCommand.Append( "[AccountHeadId], [AccountId], [Balance], [BalanceDate], [ActualProduct], [ExcessProduct], [InterestRate], [PenalInterestRate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        batchSqlCommand.Append( ") values( " )       
        batchSqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("Balance"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("BalanceDate"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("ActualProduct"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExcessProduct"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRate"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        batchSqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        batchSqlCommand.Append(")")
        
        batchSqlCommand.Append(" select scope_identity()")
        
                    
        sqlCommand = batchSqlCommand.ToString()

        command = db.GetSqlStringCommand(sqlCommand)
        
        If x_ccbalancehistory.AccountHeadId.HasValue Then
            oValObj = x_ccbalancehistory.AccountHeadId
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, oValObj)
        If x_ccbalancehistory.AccountId.HasValue Then
            oValObj = x_ccbalancehistory.AccountId
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, oValObj)
        If x_ccbalancehistory.Balance.HasValue Then
            oValObj = x_ccbalancehistory.Balance
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Balance"), DbType.Decimal, oValObj)
        If x_ccbalancehistory.BalanceDate.HasValue AndAlso x_ccbalancehistory.BalanceDate.Value <> DateTime.MinValue Then
            oValObj = x_ccbalancehistory.BalanceDate
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("BalanceDate"), DbType.DateTime, oValObj)
        If x_ccbalancehistory.ActualProduct.HasValue Then
            oValObj = x_ccbalancehistory.ActualProduct
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ActualProduct"), DbType.Decimal, oValObj)
        If x_ccbalancehistory.ExcessProduct.HasValue Then
            oValObj = x_ccbalancehistory.ExcessProduct
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("ExcessProduct"), DbType.Decimal, oValObj)
        If x_ccbalancehistory.InterestRate.HasValue Then
            oValObj = x_ccbalancehistory.InterestRate
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, oValObj)
        If x_ccbalancehistory.PenalInterestRate.HasValue Then
            oValObj = x_ccbalancehistory.PenalInterestRate
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, oValObj)
        If x_ccbalancehistory.CreatedBy.HasValue Then
            oValObj = x_ccbalancehistory.CreatedBy
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, oValObj)
        If x_ccbalancehistory.CreatedOn.HasValue AndAlso x_ccbalancehistory.CreatedOn.Value <> DateTime.MinValue Then
            oValObj = x_ccbalancehistory.CreatedOn
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, oValObj)
        If x_ccbalancehistory.LastModifiedBy.HasValue Then
            oValObj = x_ccbalancehistory.LastModifiedBy
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oValObj)
        If x_ccbalancehistory.LastModifiedOn.HasValue AndAlso x_ccbalancehistory.LastModifiedOn.Value <> DateTime.MinValue Then
            oValObj = x_ccbalancehistory.LastModifiedOn
        Else
            oValObj = DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oValObj)
        Try
            If transaction Is Nothing Then
                CCBalanceHistoryId = CInt(db.ExecuteScalar(command))
            Else
                CCBalanceHistoryId = CInt(db.ExecuteScalar(command, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
        End Try
    End Sub

    #End Region

    #Region "CRUD Operations"

    ''' <summary>
    ''' This method updates a record in table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory) As Integer
        Return Update(x_ccbalancehistory, Nothing, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method updates a record in table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction) As Integer
        Return Update(x_ccbalancehistory, Nothing, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method updates a record in table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_ccbalancehistory, Nothing, transaction, connectionStringName)
    End Function
    
	''' <summary>
	''' This method updates the records in table x_CCBalanceHistory that match the criteria.
	''' </summary>
	''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param> 
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal criteria As String) As Integer
        Return Update(x_ccbalancehistory, criteria, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method updates the records in table x_CCBalanceHistory that match the criteria.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_ccbalancehistory, criteria, Nothing, connectionStringName)
    End Function
    
	''' <summary>
	''' This method updates the records in table x_CCBalanceHistory that match the criteria.
	''' </summary>
	''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
	''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows updated.</returns>
    Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_ccbalancehistory, criteria, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method updates the records in table x_CCBalanceHistory that match the criteria, or the record with the entity's key if no criteria is given.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="criteria">pass the where condition </param> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <returns>Returns the number of rows updated.</returns>
      Public Shared Function Update(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db as Database  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand
        Dim batchSqlCommand As StringBuilder = New StringBuilder
        If x_ccbalancehistory.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_ccbalancehistory.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_ccbalancehistory.Balance.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
        End If
        If x_ccbalancehistory.BalanceDate.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("BalanceDate = {0}", db.BuildParameterName("BalanceDate"))
        End If
        If x_ccbalancehistory.ActualProduct.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("ActualProduct = {0}", db.BuildParameterName("ActualProduct"))
        End If
        If x_ccbalancehistory.ExcessProduct.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("ExcessProduct = {0}", db.BuildParameterName("ExcessProduct"))
        End If
        If x_ccbalancehistory.InterestRate.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
        End If
        If x_ccbalancehistory.PenalInterestRate.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("PenalInterestRate = {0}", db.BuildParameterName("PenalInterestRate"))
        End If
        If x_ccbalancehistory.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_ccbalancehistory.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_ccbalancehistory.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_ccbalancehistory.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(batchSqlCommand.ToString()) Then batchSqlCommand.Append(", ")  
            batchSqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If batchSqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            batchSqlCommand.AppendFormat("  where  CCBalanceHistoryId = {0}", db.BuildParameterName("CCBalanceHistoryId"))
        Else
            batchSqlCommand.AppendFormat(" where {0}", criteria)
        End If
        
        batchSqlCommand.Insert(0, "update x_CCBalanceHistory set ")
        
        Dim sqlCommand As String = batchSqlCommand.ToString()

        command = db.GetSqlStringCommand(sqlCommand)
        If x_ccbalancehistory.AccountHeadId.HasValue Then
            If x_ccbalancehistory.AccountHeadId.Value = Int32.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_ccbalancehistory.AccountHeadId)
            End If
        End If
        If x_ccbalancehistory.AccountId.HasValue Then
            If x_ccbalancehistory.AccountId.Value = Int32.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, x_ccbalancehistory.AccountId)
            End If
        End If
        If x_ccbalancehistory.Balance.HasValue Then
            If x_ccbalancehistory.Balance.Value = Decimal.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Balance"), DbType.Decimal, x_ccbalancehistory.Balance)
            End If
        End If
        If x_ccbalancehistory.BalanceDate.HasValue Then
            If x_ccbalancehistory.BalanceDate.Value = DateTime.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("BalanceDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("BalanceDate"), DbType.DateTime, x_ccbalancehistory.BalanceDate)
            End If
        End If
        If x_ccbalancehistory.ActualProduct.HasValue Then
            If x_ccbalancehistory.ActualProduct.Value = Decimal.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("ActualProduct"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ActualProduct"), DbType.Decimal, x_ccbalancehistory.ActualProduct)
            End If
        End If
        If x_ccbalancehistory.ExcessProduct.HasValue Then
            If x_ccbalancehistory.ExcessProduct.Value = Decimal.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("ExcessProduct"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("ExcessProduct"), DbType.Decimal, x_ccbalancehistory.ExcessProduct)
            End If
        End If
        If x_ccbalancehistory.InterestRate.HasValue Then
            If x_ccbalancehistory.InterestRate.Value = Decimal.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("InterestRate"), DbType.Decimal, x_ccbalancehistory.InterestRate)
            End If
        End If
        If x_ccbalancehistory.PenalInterestRate.HasValue Then
            If x_ccbalancehistory.PenalInterestRate.Value = Decimal.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, x_ccbalancehistory.PenalInterestRate)
            End If
        End If
        If x_ccbalancehistory.CreatedBy.HasValue Then
            If x_ccbalancehistory.CreatedBy.Value = Int32.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ccbalancehistory.CreatedBy)
            End If
        End If
        If x_ccbalancehistory.CreatedOn.HasValue Then
            If x_ccbalancehistory.CreatedOn.Value = DateTime.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ccbalancehistory.CreatedOn)
            End If
        End If
        If x_ccbalancehistory.LastModifiedBy.HasValue Then
            If x_ccbalancehistory.LastModifiedBy.Value = Int32.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ccbalancehistory.LastModifiedBy)
            End If
        End If
        If x_ccbalancehistory.LastModifiedOn.HasValue Then
            If x_ccbalancehistory.LastModifiedOn.Value = DateTime.MinValue Then 
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ccbalancehistory.LastModifiedOn)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("CCBalanceHistoryId"), DbType.Int32, x_ccbalancehistory.CCBalanceHistoryId)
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
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
        End Try
    End Function
	#End Region

    #Region "CRUD Operations"

    ''' <summary>
    ''' This method deletes a record from table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal x_ccbalancehistory As x_CCBalanceHistory) As Integer
        Return Delete(x_ccbalancehistory, Nothing, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method deletes a record from table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_ccbalancehistory, Nothing, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method deletes a record from table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal x_ccbalancehistory As x_CCBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_ccbalancehistory, Nothing, transaction, connectionStringName)
    End Function
    
	''' <summary>
	''' This method deletes the records from table x_CCBalanceHistory that match the criteria.
	''' </summary> 
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method deletes the records from table x_CCBalanceHistory that match the criteria.
    ''' </summary> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    
	''' <summary>
	''' This method deletes the records from table x_CCBalanceHistory that match the criteria.
	''' </summary>
	''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="criteria">pass the where condition </param>     
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' This method deletes the records from table x_CCBalanceHistory that match the criteria, or the record with the entity's key if no criteria is given.
    ''' </summary>
    ''' <param name="x_ccbalancehistory">Entity object of type x_CCBalanceHistory.</param>
    ''' <param name="transaction">pass the transaction object or null</param> 
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the number of rows deleted.</returns>
    Public Shared Function Delete(ByVal x_ccbalancehistory As x_CCBalanceHistory,ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db as Database  
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim command As DbCommand
        Dim batchSqlCommand As StringBuilder = New StringBuilder()
        batchSqlCommand.AppendFormat("delete from x_CCBalanceHistory")
        If String.IsNullOrEmpty(criteria)  Then
            batchSqlCommand.AppendFormat(" where CCBalanceHistoryId =  {0}", db.BuildParameterName("CCBalanceHistoryId"))
        Else
            batchSqlCommand.AppendFormat(" where {0}", criteria)
        End If
        
        Dim sqlCommand As String = batchSqlCommand.ToString()

        command = db.GetSqlStringCommand(sqlCommand)
        If String.IsNullOrEmpty(criteria)  Then
            db.AddInParameter(command, db.BuildParameterName("CCBalanceHistoryId"), DbType.Int32, x_ccbalancehistory.CCBalanceHistoryId)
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
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then command.Connection.Close()
        End Try
    End Function

#End Region

#Region "CRUD Operations"

    ''' <summary>
    ''' This method retrieves records from table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="connectionStringName">pass the connection string name, if the value is null or empty then take the default connection string from app.config</param>
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the List of object of type x_CCBalanceHistory .</returns>
    ''' <remarks>If criteria is an empty string then the function returns all rows from the table.</remarks>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CCBalanceHistory)
        Dim sqlCommand As String = "select * from x_CCBalanceHistory"
        Dim db As Database
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing

        Try
            reader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not (reader Is Nothing)) AndAlso (Not (reader.IsClosed)) Then reader.Close()
        End Try
     End Function
    
    ''' <summary>
    ''' This method retrieves all records from table x_CCBalanceHistory.
    ''' </summary>   
    ''' <returns>Returns the List of object of type x_CCBalanceHistory.</returns>
    Public Shared Function Retrieve() As List(Of x_CCBalanceHistory)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    
    
    ''' <summary>
    ''' This method retrieves records from table x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="criteria">pass the where condition </param> 
    ''' <returns>Returns the List of object of type x_CCBalanceHistory.</returns>    
    ''' <remarks>If criteria is an empty string then the function returns all rows from the table.</remarks>
     Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CCBalanceHistory)
        Return Retrieve(criteria, String.Empty)
     End Function
    
    ''' <summary>
    ''' This method retrieves the record with the given key from table x_CCBalanceHistory.
    ''' </summary>
    ''' <returns>Returns the object of type x_CCBalanceHistory.</returns>
    Public Shared Function RetrieveByKey(ByVal ccbalancehistoryid As Int32, ByVal connectionStringName As String) As x_CCBalanceHistory
        Dim results As List(Of x_CCBalanceHistory) = Retrieve(String.Format("CCBalanceHistoryId = {0}", ccbalancehistoryid), connectionStringName)
        If results.Count = 0 Then 
            Return Nothing
        End If
        Return results(0)
    End Function
    
    ''' <summary>
    ''' This method retrieves the record with the given key from table x_CCBalanceHistory.
    ''' </summary>
    ''' <returns>Returns the object of type x_CCBalanceHistory.</returns>
    Public Shared Function RetrieveByKey(ByVal ccbalancehistoryid As Int32) As x_CCBalanceHistory
        Return RetrieveByKey(ccbalancehistoryid, String.Empty)
    End Function

#End Region

#Region "Utility Methods"
   
    ''' <summary>
    ''' This private method builds the entity collection.
    ''' </summary>
    ''' <param name="dataReader">Pass IDataReader type object.</param>
    ''' <returns>Returns the List of object of type x_CCBalanceHistory.</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CCBalanceHistory)
        Dim results As List(Of x_CCBalanceHistory) = New List(Of x_CCBalanceHistory)
        Dim entity As x_CCBalanceHistory
        While dataReader.Read()
            entity = New x_CCBalanceHistory()
            If Not Convert.IsDBNull(dataReader("CCBalanceHistoryId")) then
               entity.CCBalanceHistoryId = Convert.ToInt32(dataReader("CCBalanceHistoryId"))
            End If
            If Not Convert.IsDBNull(dataReader("AccountHeadId")) then
               entity.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
            End If
            If Not Convert.IsDBNull(dataReader("AccountId")) then
               entity.AccountId = Convert.ToInt32(dataReader("AccountId"))
            End If
            If Not Convert.IsDBNull(dataReader("Balance")) then
               entity.Balance = Convert.ToDecimal(dataReader("Balance"))
            End If
            If Not Convert.IsDBNull(dataReader("BalanceDate")) then
               entity.BalanceDate = Convert.ToDateTime(dataReader("BalanceDate"))
            End If
            If Not Convert.IsDBNull(dataReader("ActualProduct")) then
               entity.ActualProduct = Convert.ToDecimal(dataReader("ActualProduct"))
            End If
            If Not Convert.IsDBNull(dataReader("ExcessProduct")) then
               entity.ExcessProduct = Convert.ToDecimal(dataReader("ExcessProduct"))
            End If
            If Not Convert.IsDBNull(dataReader("InterestRate")) then
               entity.InterestRate = Convert.ToDecimal(dataReader("InterestRate"))
            End If
            If Not Convert.IsDBNull(dataReader("PenalInterestRate")) then
               entity.PenalInterestRate = Convert.ToDecimal(dataReader("PenalInterestRate"))
            End If
            If Not Convert.IsDBNull(dataReader("CreatedBy")) then
               entity.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
            End If
            If Not Convert.IsDBNull(dataReader("CreatedOn")) then
               entity.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
            End If
            If Not Convert.IsDBNull(dataReader("LastModifiedBy")) then
               entity.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
            End If
            If Not Convert.IsDBNull(dataReader("LastModifiedOn")) then
               entity.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
            End If
            results.Add(entity)
        End While
        Return results
    End Function

    ''' <summary>
    ''' This method maps the datatable to the list of x_CCBalanceHistory.
    ''' </summary>
    ''' <param name="dt">pass the datatable</param>
    ''' <returns>Returns the List of x_CCBalanceHistory.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CCBalanceHistory)
        If dt.Rows.Count = 0 Then Return Nothing

        Dim x_ccbalancehistoryList As List(Of x_CCBalanceHistory) = New List(Of x_CCBalanceHistory)
        Dim entity As x_CCBalanceHistory = New x_CCBalanceHistory()
        Dim properties As Reflection.PropertyInfo() = entity.GetType().GetProperties()
        Dim row As DataRow
        For iCounter As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(iCounter)
            entity = New x_CCBalanceHistory()
            For Each pi As Reflection.PropertyInfo In properties
                If row(pi.Name) Is DBNull.Value Then
                    pi.SetValue(entity, Nothing, Nothing)
                Else
                    pi.SetValue(entity, row(pi.Name), Nothing)
			    End If
            Next
            x_ccbalancehistoryList.Add(entity)
        Next
        entity = Nothing
        properties = Nothing
        Return x_ccbalancehistoryList
    End Function
    
    ''' <summary>
    ''' This method maps the x_CCBalanceHistory list to a datatable.
    ''' </summary>
    ''' <param name="x_ccbalancehistoryList">Pass the list of x_CCBalanceHistory</param>
    ''' <returns>Returns the datatable with one row per item.</returns>
    Public Shared Function ToDataTable(ByVal x_ccbalancehistoryList As List(Of x_CCBalanceHistory)) As DataTable
        If x_ccbalancehistoryList.Count = 0 Then Return Nothing

        Dim properties As Reflection.PropertyInfo() = x_ccbalancehistoryList(0).GetType().GetProperties()
		Dim resultTable As DataTable = New DataTable()
        For Each pi As Reflection.PropertyInfo In properties
            if pi.PropertyType.IsGenericType then
                resultTable.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                resultTable.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
		Next

		Dim newRow As DataRow
        Dim entity As x_CCBalanceHistory
        For iCounter As Integer = 0 To x_ccbalancehistoryList.Count - 1
            entity = x_ccbalancehistoryList(iCounter)
            newRow = resultTable.NewRow()
            For Each pi As Reflection.PropertyInfo In properties
			    If pi.GetValue(entity, Nothing) Is Nothing Then
                    newRow(pi.Name) = DBNull.Value
                Else
                    newRow(pi.Name) = pi.GetValue(entity, Nothing)
                End If
            Next
            resultTable.Rows.Add(newRow)
        Next
        newRow = Nothing
        properties = Nothing
        Return resultTable
    End Function
    
#End Region

End Class

End Namespace
