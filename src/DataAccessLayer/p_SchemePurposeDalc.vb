#Region "Namespace"
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text

Imports Pelravia.Bank.Model
Imports System.Reflection
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' <b>Requirement:</b> p_SchemePurposeDalc<br></br>
''' <b>Description:</b> Insert, Update, Delete and Retrieve
'''  <br></br> 
''' </summary>
Public Class p_SchemePurposeDalc
	
	
	#Region "Insert function "

    ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose)
        Dim SchemePurposeId As Integer = 0
        Insert(p_schemepurpose, Nothing, String.Empty, SchemePurposeId)
    End Sub
	
	''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, connectionStringName As String)
			Dim SchemePurposeId As Integer = 0
        Insert(p_schemepurpose, Nothing, connectionStringName, SchemePurposeId)
    End Sub
	
	''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="SchemePurposeId">Identity Parameter, the value will be updated in the database</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose,
						  ByRef SchemePurposeId As Integer)
			Insert(p_schemepurpose, Nothing, String.Empty,
				 SchemePurposeId)
    End Sub


    ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <param name="SchemePurposeId">Identity Parameter, the value will be updated in the database</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, 
						  connectionStringName As String, ByRef SchemePurposeId As Integer)
        Insert(p_schemepurpose, Nothing, connectionStringName, 
			 SchemePurposeId)
		End Sub

    ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="transaction">Database Transaction</param>
    ''' <param name="SchemePurposeId">Identity Parameter, the value will be updated in the database</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, 
						  transaction As DbTransaction, ByRef SchemePurposeId As Integer)
			Insert(p_schemepurpose, transaction, String.Empty, 
				 SchemePurposeId)
		End Sub

    ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="transaction">Database Transaction</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, 
						  transaction As DbTransaction, connectionStringName As String)
			Dim SchemePurposeId As Integer = 0
			Insert(p_schemepurpose, transaction, connectionStringName, 
				 SchemePurposeId)
		End Sub
	 ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="transaction">Database Transaction</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, 
						  transaction As DbTransaction)
			Dim SchemePurposeId As Integer = 0
			Insert(p_schemepurpose, transaction, String.Empty, 
				 SchemePurposeId)
		End Sub
    

    ''' <summary>
    ''' Name: Insert
    ''' Inserts a Record in the database 
    ''' </summary>
    ''' <param name="p_schemepurpose"></param>
    ''' <param name="transaction">Database Transaction</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <param name="SchemePurposeId">Identity Parameter, the value will be updated in the database</param>

    Public Shared Sub Insert(p_schemepurpose As p_SchemePurpose, 
						  transaction As DbTransaction, connectionStringName As String, 
						   ByRef SchemePurposeId As Integer)
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim strSql As New StringBuilder()
            strSql.Append("insert into p_SchemePurpose(")
            strSql.Append("[SchemeId], [LoanPurposeId], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strSql.Append(") values( ")
            strSql.AppendFormat("{0}", db.BuildParameterName("SchemeId"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LoanPurposeId"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("Status"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSql.Append(")")

            strSql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(strSql.ToString())


            Dim objSchemeId As Object = Nothing
            If p_schemepurpose.SchemeId.HasValue Then
                objSchemeId = p_schemepurpose.SchemeId
            Else
                objSchemeId = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("SchemeId"), DbType.Int32, objSchemeId)
            Dim objLoanPurposeId As Object = Nothing
            If p_schemepurpose.LoanPurposeId.HasValue Then
                objLoanPurposeId = p_schemepurpose.LoanPurposeId
            Else
                objLoanPurposeId = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, objLoanPurposeId)
            Dim objRemarks As Object = Nothing
            If p_schemepurpose.Remarks IsNot Nothing Then
                objRemarks = p_schemepurpose.Remarks
            Else
                objRemarks = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objRemarks)
            Dim objStatus As Object = Nothing
            If p_schemepurpose.Status.HasValue Then
                objStatus = p_schemepurpose.Status
            Else
                objStatus = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, objStatus)
            Dim objCreatedBy As Object = Nothing
            If p_schemepurpose.CreatedBy.HasValue Then
                objCreatedBy = p_schemepurpose.CreatedBy
            Else
                objCreatedBy = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)
            Dim objCreatedOn As Object = Nothing
            If p_schemepurpose.CreatedOn.HasValue AndAlso p_schemepurpose.CreatedOn.Value <> DateTime.MinValue Then
                objCreatedOn = p_schemepurpose.CreatedOn
            Else
                objCreatedOn = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)
            Dim objLastModifiedBy As Object = Nothing
            If p_schemepurpose.LastModifiedBy.HasValue Then
                objLastModifiedBy = p_schemepurpose.LastModifiedBy
            Else
                objLastModifiedBy = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objLastModifiedBy)
            Dim objLastModifiedOn As Object = Nothing
            If p_schemepurpose.LastModifiedOn.HasValue AndAlso p_schemepurpose.LastModifiedOn.Value <> DateTime.MinValue Then
                objLastModifiedOn = p_schemepurpose.LastModifiedOn
            Else
                objLastModifiedOn = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)

        Try

            If transaction Is Nothing Then
					 SchemePurposeId = CInt(db.ExecuteScalar(cmd))
                Else
					 SchemePurposeId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try
    End Sub
	
	#End Region
    
	
	#Region "Update function "

    ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose) As Integer
        Return Update(p_schemepurpose, Nothing, Nothing, String.Empty)
    End Function

   ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose,
								    transaction As DbTransaction) As Integer
        Return Update(p_schemepurpose, Nothing, transaction, String.Empty)
    End Function
    
	''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose,
								    transaction As DbTransaction,  connectionStringName As String) As Integer
        Return Update(p_schemepurpose, Nothing, transaction, connectionStringName)
    End Function
  
    ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="criteria">Update criteria</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose, 
						   criteria As String) As Integer
			Return Update(p_schemepurpose,
				         criteria, Nothing, String.Empty)
    End Function
   
    ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="criteria">Update criteria</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>Number of rows affected</returns>

     Public Shared Function Update(p_schemepurpose As p_SchemePurpose, 
						   criteria As String,  connectionStringName As String) As Integer
			Return Update(p_schemepurpose,
				         criteria, Nothing,  connectionStringName)
    End Function
  
   ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose, 
								   criteria As String,
							      transaction As DbTransaction) As Integer
            Return Update(p_schemepurpose, criteria, transaction, String.Empty)
    End Function
   
    ''' <summary>
    ''' Name: Update
    ''' Update the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
	''' <param name="criteria">Update criteria</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Update(p_schemepurpose As p_SchemePurpose, 
								   criteria As String,
							      transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim strSql As New StringBuilder()
        
        If p_schemepurpose.SchemeId.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("SchemeId = {0}", db.BuildParameterName("SchemeId"))
        End If
        If p_schemepurpose.LoanPurposeId.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("LoanPurposeId = {0}", db.BuildParameterName("LoanPurposeId"))
        End If
        If p_schemepurpose.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If p_schemepurpose.Status.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If p_schemepurpose.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If p_schemepurpose.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If p_schemepurpose.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If p_schemepurpose.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(strSql.ToString()) Then strSql.Append(", ")
            strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If strSql.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat("  where  SchemePurposeId = {0}", db.BuildParameterName("SchemePurposeId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        strSql.Insert(0, "update p_SchemePurpose set ")
        cmd = db.GetSqlStringCommand(strSql.ToString())

        If p_schemepurpose.SchemeId.HasValue Then
            If p_schemepurpose.SchemeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("SchemeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("SchemeId"), DbType.Int32, p_schemepurpose.SchemeId)
            End If
        End If
        If p_schemepurpose.LoanPurposeId.HasValue Then
            If p_schemepurpose.LoanPurposeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LoanPurposeId"), DbType.Int32, p_schemepurpose.LoanPurposeId)
            End If
        End If
        If p_schemepurpose.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_schemepurpose.Remarks)
        End If

        If p_schemepurpose.Status.HasValue Then
            If p_schemepurpose.Status.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Status"), DbType.Int32, p_schemepurpose.Status)
            End If
        End If
        If p_schemepurpose.CreatedBy.HasValue Then
            If p_schemepurpose.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_schemepurpose.CreatedBy)
            End If
        End If
        If p_schemepurpose.CreatedOn.HasValue Then
            If p_schemepurpose.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_schemepurpose.CreatedOn)
            End If
        End If
        If p_schemepurpose.LastModifiedBy.HasValue Then
            If p_schemepurpose.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_schemepurpose.LastModifiedBy)
            End If
        End If
        If p_schemepurpose.LastModifiedOn.HasValue Then
            If p_schemepurpose.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_schemepurpose.LastModifiedOn)
            End If
        End If
        
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("SchemePurposeId"), DbType.Int32, p_schemepurpose.SchemePurposeId)
        End If

		Dim Result As Integer
        Try


            If transaction Is Nothing Then
                    Result = db.ExecuteNonQuery(cmd)
                Else
                    Result = db.ExecuteNonQuery(cmd, transaction)
                End If


        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try
		Return Result
    End Function


#End Region
  
 #Region "Delete Function"
     ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <returns>Number of rows affected</returns>
    Public Shared Function Delete(p_schemepurpose As p_SchemePurpose) As Integer
        Return Delete(p_schemepurpose, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Delete(p_schemepurpose As p_SchemePurpose,
							  transaction As DbTransaction) As Integer
        Return Delete(p_schemepurpose, Nothing, transaction, String.Empty)
    End Function
    
	''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
	''' <param name="transaction">Database Transaction</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Delete(p_schemepurpose As p_SchemePurpose, 
							  transaction As DbTransaction,  connectionStringName As String) As Integer
        Return Delete(p_schemepurpose, Nothing, transaction, connectionStringName)
    End Function
   
    ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' </summary>
	''' <param name="criteria">Delete criteria</param>
    ''' <returns>Number of rows affected</returns>


    Public Shared Function Delete(criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
   
    ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' </summary>
	''' <param name="criteria">Delete criteria</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>Number of rows affected</returns>


    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
   
    ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' </summary>
	''' <param name="transaction">Database Transaction</param>
	''' <param name="criteria">Delete criteria</param>
    ''' <returns>Number of rows affected</returns>


    Public Shared Function Delete(criteria As String, 
							  transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Name: Delete
    ''' Delete the record in the database
    ''' SchemePurposeId is used in the WHERE Clause
    ''' </summary>
    ''' <param name="p_schemepurpose"> Entity instance </param>
	''' <param name="transaction">Database Transaction</param>
    ''' <param name="criteria">The criteria</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>Number of rows affected</returns>

    Public Shared Function Delete(p_schemepurpose As p_SchemePurpose, 
							  criteria As String,
							  transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim strSql As New StringBuilder()
        strSql.AppendFormat("delete from p_SchemePurpose")

        If String.IsNullOrEmpty(criteria) Then
            strSql.AppendFormat(" where SchemePurposeId =  {0}", db.BuildParameterName("SchemePurposeId"))
        Else
            strSql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(strSql.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("SchemePurposeId"), DbType.Int32, p_schemepurpose.SchemePurposeId)
        End If

        Dim Result As Integer
        Try


            If transaction Is Nothing Then
                Result = db.ExecuteNonQuery(cmd)
            Else
                Result = db.ExecuteNonQuery(cmd, transaction)
            End If


        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End If
        End Try
        Return Result
    End Function


 #End Region


	#Region "Select Functions"
    ''' <summary>
    ''' Name: Retrieve
    ''' Selects multiple records
    ''' </summary>
    ''' <param name="criteria">Selection criteria</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns>A list containing the entity objects</returns>

     Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_SchemePurpose)
        Dim sSqlCmd As String = "select * from p_SchemePurpose"
        If Not String.IsNullOrEmpty(criteria) Then
            sSqlCmd += " where " & criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sSqlCmd), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
    End Function


 
    ''' <summary>
    ''' Name: Retrieve
    ''' Select all records
    ''' </summary>
    ''' <returns> A list containing the entity objects </returns>

    Public  Shared Function Retrieve() As List(Of p_SchemePurpose)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Name: Retrieve
    ''' Selects multiple records
    ''' </summary>
    ''' <param name="criteria">Selection criteria</param>
    ''' <returns>A list containing the entity objects</returns>

    Public  Shared Function Retrieve(criteria As String) As List(Of p_SchemePurpose)
        Return Retrieve(criteria, String.Empty)
    End Function


	
     ''' <summary>
    ''' Name: RetrieveByKey
    ''' Selects a single record from the database 
    ''' </summary>
    ''' <param name="schemepurposeid"> The schemepurposeid value to select the record</param>
    ''' <param name="connectionStringName">Connection String Name from Configuration File</param>
    ''' <returns> A single entity object </returns>

	 
    Public  Shared Function RetrieveByKey(schemepurposeid As Int32, connectionStringName As String) As p_SchemePurpose
        Dim record As p_SchemePurpose = Nothing
        Dim recordList As  List(Of p_SchemePurpose) = Retrieve(String.Format("SchemePurposeId = {0}", schemepurposeid), connectionStringName)

        If recordList.Count = 0 Then
            ' no record found
            record = Nothing
        Else
            record = recordList(0)
        End If

        Return record
    End Function

    ''' <summary>
    ''' Name: RetrieveByKey
    ''' Selects a single record from the database 
    ''' </summary>
    ''' <param name="schemepurposeid"> The schemepurposeid value to select the record</param>
    ''' <returns> A single entity object </returns>

	 
    Public  Shared Function RetrieveByKey(schemepurposeid As Int32) As p_SchemePurpose
        Return RetrieveByKey(schemepurposeid, String.Empty)
    End Function


	
	#End Region
	
	#Region "Helper Functions For Entity"
	Private  Shared Function BuildList(dataReader As DbDataReader) As List(Of p_SchemePurpose)

			Dim resultList As List(Of p_SchemePurpose) = New List(Of p_SchemePurpose)()

			While dataReader.Read()
				Dim entity As p_SchemePurpose = New p_SchemePurpose()

            If Not IsDBNull(dataReader("SchemePurposeId")) Then entity.SchemePurposeId = CInt(dataReader("SchemePurposeId"))
            If Not IsDBNull(dataReader("SchemeId")) Then entity.SchemeId = CInt(dataReader("SchemeId"))
            If Not IsDBNull(dataReader("LoanPurposeId")) Then entity.LoanPurposeId = CInt(dataReader("LoanPurposeId"))
            If Not IsDBNull(dataReader("Remarks")) Then entity.Remarks = CStr(dataReader("Remarks"))
            If Not IsDBNull(dataReader("Status")) Then entity.Status = CInt(dataReader("Status"))
            If Not IsDBNull(dataReader("CreatedBy")) Then entity.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then entity.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then entity.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then entity.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
             
            resultList.Add(entity)
        End While

        Return resultList

    End Function

    
    ''' <summary>
    ''' Converts a table to a list of entities
    ''' </summary>
    ''' <param name="dt"> Datatable containing the results </param>
    ''' <returns> List of entities </returns>

    Public Shared  Function ToListOfObjects(dt As DataTable) As List(Of p_SchemePurpose)

    If dt.Rows.Count = 0 Then Return Nothing

    Dim p_schemepurposeList As List(Of p_SchemePurpose) = New List(Of p_SchemePurpose)()
    Dim entity As New p_SchemePurpose()
    Dim properties As PropertyInfo() = entity.[GetType]().GetProperties()

    For i As Integer = 0 To dt.Rows.Count - 1
        Dim dr As DataRow = dt.Rows(i)
        entity = New p_SchemePurpose()

        For Each info As PropertyInfo In properties
            If dr(info.Name) Is DBNull.Value Then
                info.SetValue(entity, Nothing, Nothing)
            Else
                info.SetValue(entity, dr(info.Name), Nothing)
            End If
        Next

        p_schemepurposeList.Add(entity)
    Next

    entity = Nothing
    properties = Nothing
    Return p_schemepurposeList

End Function


    ''' <summary>
    ''' Converts the list to DataTable 
   ''' </summary>
   ''' <param name="p_schemepurposeList">List of entities to convert</param>
   ''' <returns>Datatable created from the List</returns>

 Public Shared  Function ToDataTable(p_schemepurposeList As List(Of p_SchemePurpose)) As DataTable
    If p_schemepurposeList.Count = 0 Then Return Nothing

    Dim properties As PropertyInfo() = p_schemepurposeList(0).[GetType]().GetProperties()
    Dim result As New DataTable()
    Dim i As Integer = 0
    While i < properties.Length
        Dim info As PropertyInfo = properties(i)
        If info.PropertyType.IsGenericType Then
            result.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
            result.Columns.Add(New DataColumn(info.Name, info.PropertyType))
        End If
        i += 1
    End While
    Dim row As DataRow = Nothing
    Dim k As Integer = 0
    Do While k < p_schemepurposeList.Count
        Dim entity As p_SchemePurpose = p_schemepurposeList(k)
        row = result.NewRow()

        For Each info As PropertyInfo In properties
            If info.GetValue(entity, Nothing) Is Nothing Then
                row(info.Name) = DBNull.Value
            Else
                row(info.Name) = info.GetValue(entity, Nothing)
            End If
        Next

        result.Rows.Add(row)
        k += 1
    Loop

    row = Nothing
    properties = Nothing
    Return result
End Function
	

	#End Region
	
End Class
End Namespace
