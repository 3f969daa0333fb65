#Region "Namespace Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.Reflection
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
	''' <summary>
    ''' This class is used for performing DB operations for 'x_PMIBatch'
	''' </summary>
	Public Class x_PMIBatchDalc
#Region "Insert Methods"
			
        ''' <summary>
		''' This method inserts a record into the 'x_PMIBatch' table
		''' </summary>
		''' <param name="x_pmibatch"></param>
		Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch)
            Dim p As Integer = Nothing
			Insert(x_pmibatch, Nothing, String.Empty, p)
		End Sub
		
        ''' <summary>
		''' This method inserts a record into the 'x_PMIBatch' table using the specified connection string
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal connectionStringName As String)
            Dim p As Integer = Nothing
			Insert(x_pmibatch, Nothing, connectionStringName, p)
		End Sub

        ''' <summary>
		''' This method inserts a record into the 'x_PMIBatch' table
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="PMIBatchId">This is an output parameter. On a successful insert operation, this will hold the newly inserted row's identity value</param>
        Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByRef PMIBatchId As Integer)
			Insert(x_pmibatch, Nothing, String.Empty, PMIBatchId)
		End Sub

        ''' <summary>
		''' This method inserts a record into the 'x_PMIBatch' table using the specified connection string
        ''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="PMIBatchId">This is an output parameter. On a successful insert operation, this will hold the newly inserted row's identity value</param>
        ''' <param name="connectionStringName">Connection String Name</param>
        Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal connectionStringName As String, ByRef PMIBatchId As Integer)
			Insert(x_pmibatch, Nothing, connectionStringName, PMIBatchId)
		End Sub

		''' <summary>
		''' This method inserts a record into the 'x_PMIBatch' table
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="PMIBatchId">This is an output parameter. On a successful insert operation, this will hold the newly inserted row's identity value</param>
		''' <param name="transaction">Transaction object</param>
        Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction, ByRef PMIBatchId As Integer)
			Insert(x_pmibatch, transaction, String.Empty, PMIBatchId)
		End Sub
		
		''' <summary>
        ''' This method inserts a record into the 'x_PMIBatch' table using the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim p As Integer = Nothing
            Insert(x_pmibatch, transaction, connectionStringName, p)
		End Sub
		
		''' <summary>
        ''' This method inserts a record into the 'x_PMIBatch' table using the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
        Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction)
            Dim p As Integer = Nothing
            Insert(x_pmibatch, transaction, String.Empty, p)
		End Sub
		
		''' <summary>
        ''' This method inserts a record into the 'x_PMIBatch' table using the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="PMIBatchId">This is an output parameter. On a successful insert operation, this will hold the newly inserted row's identity value</param>
		''' <param name="transaction">Transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
        Public Shared Sub Insert(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PMIBatchId As Integer)
	
	        'Create the database object
	        Dim database As Database
	        If String.IsNullOrEmpty(connectionStringName) Then
	            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            database = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
			
            Dim cmd As DbCommand 
            Dim value As Object

			Dim sqlQuery As New StringBuilder
			sqlQuery.Append("insert into x_PMIBatch(")
			
			sqlQuery.Append("[PMIEDLDetailId], [EDLId], [ApplicationDate], [Remarks], [ReviewedBy], [IsLocked], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", database.BuildParameterName("PMIEDLDetailId"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("EDLId"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("ApplicationDate"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("Remarks"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("ReviewedBy"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("IsLocked"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
			sqlQuery.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")

            sqlQuery.Append(" select scope_identity()")

			
			cmd = database.GetSqlStringCommand(sqlQuery.ToString())		

			
			If x_pmibatch.PMIEDLDetailId IsNot Nothing Then
				value = x_pmibatch.PMIEDLDetailId			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("PMIEDLDetailId"), DbType.Int32, value)
			
			If x_pmibatch.EDLId IsNot Nothing Then
				value = x_pmibatch.EDLId			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("EDLId"), DbType.Int32, value)
			
			If x_pmibatch.ApplicationDate IsNot Nothing AndAlso x_pmibatch.ApplicationDate.Value <> DateTime.MinValue Then
				value = x_pmibatch.ApplicationDate			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ApplicationDate"), DbType.DateTime, value)
			
			If x_pmibatch.Remarks IsNot Nothing Then
				value = x_pmibatch.Remarks			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, value)
			
			If x_pmibatch.ReviewedBy IsNot Nothing Then
				value = x_pmibatch.ReviewedBy			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ReviewedBy"), DbType.Int32, value)
			
			If x_pmibatch.IsLocked IsNot Nothing Then
				value = x_pmibatch.IsLocked			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("IsLocked"), DbType.Boolean, value)
			
			If x_pmibatch.CreatedBy IsNot Nothing Then
				value = x_pmibatch.CreatedBy			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, value)
			
			If x_pmibatch.CreatedOn IsNot Nothing AndAlso x_pmibatch.CreatedOn.Value <> DateTime.MinValue Then
				value = x_pmibatch.CreatedOn			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, value)
			
			If x_pmibatch.LastModifiedBy IsNot Nothing Then
				value = x_pmibatch.LastModifiedBy			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
			
			If x_pmibatch.LastModifiedOn IsNot Nothing AndAlso x_pmibatch.LastModifiedOn.Value <> DateTime.MinValue Then
				value = x_pmibatch.LastModifiedOn			
			Else
				value = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
			
	
            Try
                If transaction Is Nothing Then
                    PMIBatchId = CInt(database.ExecuteScalar(cmd))
                Else
                    PMIBatchId = CInt(database.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
	            Throw ex
	        Finally
	            If transaction Is Nothing Then
	                If Not cmd.Connection Is Nothing Then
	                    If cmd.Connection.State = ConnectionState.Open Then
	                        cmd.Connection.Close()
	                    End If
	                End If
                End If
            End Try
        End Sub
#End Region		
		
        #Region "Update Methods"
		''' <summary>
		''' This method updates a record in the 'x_PMIBatch' table. 
		''' </summary>
		''' <param name="x_pmibatch"></param>
        Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch) As Integer
            Return Update(x_pmibatch, Nothing, Nothing, String.Empty)
        End Function

		''' <summary>
		''' This method updates a record in the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
        Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction) As Integer
            Return Update(x_pmibatch, Nothing, transaction, String.Empty)
        End Function

		''' <summary>
		''' This method updates a record in the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(x_pmibatch, Nothing, transaction, connectionStringName)
        End Function

		''' <summary>
		''' This method updates a record in the 'x_PMIBatch' table. 
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="criteria">Indicates which rows to update</param>
		Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal criteria As String) As Integer
			Return Update(x_pmibatch, criteria, Nothing, String.Empty)
        End Function

		''' <summary>
		''' This method updates a record in the 'x_PMIBatch' table. 
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="criteria">Indicates which rows to update</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(x_pmibatch, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the 'x_PMIBatch' table. This method will use the specified transaction
        ''' </summary>
		''' <param name="x_pmibatch"></param>
        ''' <param name="criteria">Indicates which rows to update</param>
        ''' <param name="transaction">Transaction object</param>
        Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(x_pmibatch, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
        ''' This method updates a record in the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
        ''' <param name="criteria">Indicates which rows to update</param>
        ''' <param name="transaction">Transaction object</param>
        ''' <param name="connectionStringName">Connection String Name</param>
        Public Shared Function Update(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			'Create the database object
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
			Dim cmd As DbCommand
	        Dim sqlQuery As New StringBuilder()
			
			If x_pmibatch.PMIEDLDetailId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("PMIEDLDetailId = {0}", database.BuildParameterName("PMIEDLDetailId"))
			End If
			If x_pmibatch.EDLId IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("EDLId = {0}", database.BuildParameterName("EDLId"))
			End If
            If x_pmibatch.ApplicationDate IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ApplicationDate = {0}", database.BuildParameterName("ApplicationDate"))
			End If
            If x_pmibatch.Remarks IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
			End If
			If x_pmibatch.ReviewedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("ReviewedBy = {0}", database.BuildParameterName("ReviewedBy"))
			End If
            If x_pmibatch.IsLocked IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("IsLocked = {0}", database.BuildParameterName("IsLocked"))
			End If
            If x_pmibatch.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
			End If
            If x_pmibatch.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
			End If
            If x_pmibatch.LastModifiedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
			End If
            If x_pmibatch.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
					sqlQuery.Append(", ")
				End If
				sqlQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
			End If

			If sqlQuery.Length = 0 Then
				Return 0
			End If
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat("  where  PMIBatchId = {0}", database.BuildParameterName("PMIBatchId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			sqlQuery.Insert(0, "update x_PMIBatch set ")
			cmd = database.GetSqlStringCommand(sqlQuery.ToString())		
			
			If x_pmibatch.PMIEDLDetailId IsNot Nothing Then
				If x_pmibatch.PMIEDLDetailId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("PMIEDLDetailId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("PMIEDLDetailId"), DbType.Int32, x_pmibatch.PMIEDLDetailId)
				End If
			End If
			If x_pmibatch.EDLId IsNot Nothing Then
				If x_pmibatch.EDLId.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("EDLId"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("EDLId"), DbType.Int32, x_pmibatch.EDLId)
				End If
			End If
            If x_pmibatch.ApplicationDate IsNot Nothing Then
                If DateTime.Compare(x_pmibatch.ApplicationDate.Value, DateTime.MinValue) = 0 Then
                    database.AddInParameter(cmd, database.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("ApplicationDate"), DbType.DateTime, x_pmibatch.ApplicationDate)
                End If
			End If
            If x_pmibatch.Remarks IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, x_pmibatch.Remarks)
			End If
			If x_pmibatch.ReviewedBy IsNot Nothing Then
				If x_pmibatch.ReviewedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("ReviewedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("ReviewedBy"), DbType.Int32, x_pmibatch.ReviewedBy)
				End If
			End If
            If x_pmibatch.IsLocked IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("IsLocked"), DbType.Boolean, x_pmibatch.IsLocked)
			End If
			If x_pmibatch.CreatedBy IsNot Nothing Then
				If x_pmibatch.CreatedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, x_pmibatch.CreatedBy)
				End If
			End If
            If x_pmibatch.CreatedOn IsNot Nothing Then
                If DateTime.Compare(x_pmibatch.CreatedOn.Value, DateTime.MinValue) = 0 Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_pmibatch.CreatedOn)
                End If
			End If
			If x_pmibatch.LastModifiedBy IsNot Nothing Then
				If x_pmibatch.LastModifiedBy.Value = Int32.MinValue Then
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
				Else
					database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_pmibatch.LastModifiedBy)
				End If
			End If
            If x_pmibatch.LastModifiedOn IsNot Nothing Then
                If DateTime.Compare(x_pmibatch.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_pmibatch.LastModifiedOn)
                End If
			End If

			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("PMIBatchId"), DbType.Int32, x_pmibatch.PMIBatchId)
			End If
			Dim rowsAffected As Integer
			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(cmd)
				Else
					rowsAffected = database.ExecuteNonQuery(cmd, transaction)
				End if
			Catch ex as Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
			Return rowsAffected 
		End Function
		#End Region	
		
        #Region "Delete Methods"		
        ''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table
		''' </summary>
		''' <param name="x_pmibatch"></param>
        Public Shared Function Delete(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch) As Integer
			Return Delete(x_pmibatch, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
        Public Shared Function Delete(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction) As Integer
			Return Delete(x_pmibatch, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="transaction">Transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Function Delete(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(x_pmibatch, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table
		''' </summary>
		''' <param name="criteria">criteria</param>
		Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table
		''' </summary>
		''' <param name="criteria">criteria</param>
		''' <param name="connectionStringName">Connection String Name</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' This method deletes a record from the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
        ''' <param name="criteria">criteria</param>
		''' <param name="transaction">Transaction object</param>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
				
		''' <summary>
        ''' This method deletes a record from the 'x_PMIBatch' table. This method will use the specified transaction
		''' </summary>
		''' <param name="x_pmibatch"></param>
		''' <param name="criteria">Indicates which rows to delete</param>
		''' <param name="transaction">Transaction object</param>
		''' <param name="connectionStringName">Connection String Name</param>
        Public Shared Function Delete(ByVal x_pmibatch As Pelravia.Bank.Model.x_PMIBatch, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			'Create the database object
			Dim database As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim cmd As DbCommand
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from x_PMIBatch")
			If String.IsNullOrEmpty(criteria) Then
				sqlQuery.AppendFormat(" where PMIBatchId =  {0}", database.BuildParameterName("PMIBatchId"))
			Else
				sqlQuery.AppendFormat(" where {0}", criteria)
			End If
			cmd = database.GetSqlStringCommand(sqlQuery.ToString())	
			If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("PMIBatchId"), DbType.Int32, x_pmibatch.PMIBatchId)
			End If
			Dim rowsAffected As Integer
			Try
				If transaction Is Nothing Then
					rowsAffected = database.ExecuteNonQuery(cmd)
				Else
					rowsAffected = database.ExecuteNonQuery(cmd, transaction)
				End if
			Catch ex as Exception
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()
						End If
					End If
				End If
			End Try
			Return rowsAffected 
		End Function

        #End Region
		
		#Region "Select Methods"
			
	    ''' <summary>
	    ''' Selects the records matching the criteria from the database
	    ''' </summary>
		''' <param name="criteria">Indicates which rows to select</param>
	    ''' <param name="connectionStringName">Connection String Name</param>
	    ''' <returns>A list of x_PMIBatch objects</returns>
	    Public Shared Function [Retrieve](criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_PMIBatch)
            Dim sqlQuery As String = "select * from x_PMIBatch"	
 
	        If Not String.IsNullOrEmpty(criteria) Then
	            sqlQuery += " where " + criteria
	        End If
	
	        'Create the database object
	        Dim database As Database
	        If String.IsNullOrEmpty(connectionStringName) Then
	            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            database = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
	        Dim dataReader As IDataReader = Nothing

	        Try
	            dataReader = database.ExecuteReader(CommandType.Text, sqlQuery)
	            Return BuildList(dataReader)
	        Catch ex As Exception
	            Throw ex
	        Finally
	            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
	                dataReader.Close()
	            End If
	        End Try
	    End Function			
		
		''' <summary>
	    ''' Selects all records from the database
	    ''' </summary>
	    ''' <returns>A list of x_PMIBatch objects</returns>
        Public Shared Function [Retrieve]() As List(Of Pelravia.Bank.Model.x_PMIBatch)
            Return [Retrieve](String.Empty, String.Empty)
	    End Function
		
		''' <summary>
	    ''' Selects the records matching the criteria from the database
		''' </summary>
		''' <param name="criteria">Indicates which rows to select</param>
	    ''' <returns>A list of x_PMIBatch objects</returns>
        Public Shared Function [Retrieve](ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_PMIBatch)
            Return [Retrieve](criteria, String.Empty)
		End Function
        
		''' <summary>
    	''' Selects a single record from the database
        ''' </summary>
        ''' <param name="pmibatchid">pk</param>
        Public Shared Function RetrieveByKey(ByVal pmibatchid As Int32) As Pelravia.Bank.Model.x_PMIBatch
            Return RetrieveByKey(pmibatchid, String.Empty)
        End Function	
		 
        ''' <summary>
    	''' Selects a single record from the database
        ''' </summary>
        ''' <param name="pmibatchid">pk</param>
        ''' <param name="connectionStringName">Connection String Name</param>
        Public Shared Function RetrieveByKey(ByVal pmibatchid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_PMIBatch
            Dim lista As List(Of Pelravia.Bank.Model.x_PMIBatch) = Retrieve(String.Format("PMIBatchId = {0}", pmibatchid), connectionStringName)
	        If lista.Count = 0 Then
	            Return Nothing
	        End If
	        Return lista(0)
	    End Function

	    ''' <summary>
	    ''' Builds a list of objects from a given datareader
        ''' </summary>
        ''' <param name="dataReader">The datareader containing the list of x_PMIBatch objects</param>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.x_PMIBatch)
            Dim result As New List(Of Pelravia.Bank.Model.x_PMIBatch)()

            While dataReader.Read()
                Dim x_pmibatch As New Pelravia.Bank.Model.x_PMIBatch()
                If Not IsDBNull(dataReader("PMIBatchId")) Then
                    x_pmibatch.PMIBatchId = CInt(dataReader("PMIBatchId"))
                End If
                If Not IsDBNull(dataReader("PMIEDLDetailId")) Then
                    x_pmibatch.PMIEDLDetailId = CInt(dataReader("PMIEDLDetailId"))
                End If
                If Not IsDBNull(dataReader("EDLId")) Then
                    x_pmibatch.EDLId = CInt(dataReader("EDLId"))
                End If
                If Not IsDBNull(dataReader("ApplicationDate")) Then
                    x_pmibatch.ApplicationDate = CDate(dataReader("ApplicationDate"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    x_pmibatch.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("ReviewedBy")) Then
                    x_pmibatch.ReviewedBy = CInt(dataReader("ReviewedBy"))
                End If
                If Not IsDBNull(dataReader("IsLocked")) Then
                    x_pmibatch.IsLocked = CBool(dataReader("IsLocked"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_pmibatch.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_pmibatch.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_pmibatch.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_pmibatch.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                result.Add(x_pmibatch)
            End While

            Return result
        End Function
	
	   
	    ''' <summary>
        ''' Converts a datatable to a list of objects
        ''' </summary>
        ''' <param name="dt">A table containing the rows to convert</param>
        ''' <returns>A list of x_PMIBatch objects</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_PMIBatch)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim x_pmibatchList As New List(Of Pelravia.Bank.Model.x_PMIBatch)()
            Dim dr As DataRow
            Dim x_pmibatch As New Pelravia.Bank.Model.x_PMIBatch()
            Dim properties As PropertyInfo() = x_pmibatch.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                x_pmibatch = New Pelravia.Bank.Model.x_PMIBatch()
                For Each pi As PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(x_pmibatch, Nothing, Nothing)
                    Else
                        pi.SetValue(x_pmibatch, dr(pi.Name), Nothing)
                    End If
                Next
                x_pmibatchList.Add(x_pmibatch)
            Next
            x_pmibatch = Nothing
            properties = Nothing
            Return x_pmibatchList
	    End Function
	
	    ''' <summary>
		''' Converts a list to datatable
		''' </summary>
        ''' <returns>A DataTable</returns>
        Public Shared Function ToDataTable(ByVal x_pmibatchList As List(Of Pelravia.Bank.Model.x_PMIBatch)) As DataTable
            If x_pmibatchList.Count = 0 Then
                Return Nothing
            End If
            Dim properties As PropertyInfo() = x_pmibatchList.Item(0).[GetType]().GetProperties()
            Dim dataTable As New DataTable()
            Dim dataRow As DataRow
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                If [property].PropertyType.IsGenericType Then
                    dataTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < x_pmibatchList.Count
                Dim x_pmibatch As Pelravia.Bank.Model.x_PMIBatch = x_pmibatchList(i)
                dataRow = dataTable.NewRow()
                Dim j As Integer = 0
                While j < properties.Length
                    Dim [property] As PropertyInfo = properties(j)
                    If [property].GetValue(x_pmibatch, Nothing) Is Nothing Then
                        dataRow([property].Name) = DBNull.Value
                    Else
                        dataRow([property].Name) = [property].GetValue(x_pmibatch, Nothing)
                    End If
                    j += 1
                End While
                dataTable.Rows.Add(dataRow)
                i += 1
            End While
            dataRow = Nothing
            properties = Nothing
            Return dataTable
	    End Function
	
		#End Region
	End Class
End Namespace
