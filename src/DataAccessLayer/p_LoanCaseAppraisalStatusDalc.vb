Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Reflection

Imports Microsoft.VisualBasic

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

Public Class p_LoanCaseAppraisalStatusDalc

#Region "Insert Methods"

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus)

        Dim LoanCaseAppraisalStatusId As Integer = 0

        Insert(p_loancaseappraisalstatus, Nothing, String.Empty, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
   ''' <param name="connectionStringName">Connection String Parameter</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal connectionStringName As String)

        Dim LoanCaseAppraisalStatusId As Integer = 0

        Insert(p_loancaseappraisalstatus, Nothing, connectionStringName, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="LoanCaseAppraisalStatusId">LoanCaseAppraisalStatusId</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByRef LoanCaseAppraisalStatusId As Integer)

        Insert(p_loancaseappraisalstatus, Nothing, String.Empty, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="LoanCaseAppraisalStatusId">LoanCaseAppraisalStatusId</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal connectionStringName As String, ByRef LoanCaseAppraisalStatusId As Integer)

        Insert(p_loancaseappraisalstatus, Nothing, connectionStringName, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="LoanCaseAppraisalStatusId">LoanCaseAppraisalStatusId</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction, ByRef LoanCaseAppraisalStatusId As Integer)

        Insert(p_loancaseappraisalstatus, transaction, String.Empty, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim LoanCaseAppraisalStatusId As Integer = 0

        Insert(p_loancaseappraisalstatus, transaction, connectionStringName, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
     ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction)

        Dim LoanCaseAppraisalStatusId As Integer = 0

        Insert(p_loancaseappraisalstatus, transaction, String.Empty, LoanCaseAppraisalStatusId)

    End Sub

    ''' <summary>
    ''' This method inserts p_loancaseappraisalstatus object in to p_LoanCaseAppraisalStatus table in database
    ''' </summary>
     ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
    ''' <param name="LoanCaseAppraisalStatusId">LoanCaseAppraisalStatusId</param>
   Public Shared Sub Insert(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanCaseAppraisalStatusId As Integer)

        ' create a Database object
        Dim db As Database

        ' check if a Connection string name is specified
        If String.IsNullOrEmpty(connectionStringName) Then

            ' create a database object for the default Connection string name
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            ' create a database object for the specified Connection string name
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' variable to hold the command to be executed
        Dim cmd As DbCommand

        ' variable to hold the new value
        Dim objectValue As Object

        Dim sbInsertCommand As New StringBuilder

        'build the insert command text
        sbInsertCommand.Append("insert into p_LoanCaseAppraisalStatus(")
        sbInsertCommand.Append("[CommitteeId], [LoanCaseId], [AppraisalId], [TransactionDate], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sbInsertCommand.Append(") values( ")
        sbInsertCommand.AppendFormat("{0}", db.BuildParameterName("CommitteeId"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LoanCaseId"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("AppraisalId"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sbInsertCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        
        sbInsertCommand.Append(")")

        sbInsertCommand.Append(" select scope_identity()")

        ' get the db command
        cmd = db.GetSqlStringCommand(sbInsertCommand.ToString())

        ' add the parameters
        If p_loancaseappraisalstatus.CommitteeId Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.CommitteeId
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, objectValue)

        If p_loancaseappraisalstatus.LoanCaseId Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.LoanCaseId
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, objectValue)

        If p_loancaseappraisalstatus.AppraisalId Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.AppraisalId
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, objectValue)

        If p_loancaseappraisalstatus.TransactionDate Is Nothing OrElse p_loancaseappraisalstatus.TransactionDate.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.TransactionDate
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, objectValue)

        If p_loancaseappraisalstatus.Remarks Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.Remarks
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objectValue)

        If p_loancaseappraisalstatus.CreatedBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.CreatedBy
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        If p_loancaseappraisalstatus.CreatedOn Is Nothing OrElse p_loancaseappraisalstatus.CreatedOn.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.CreatedOn
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If p_loancaseappraisalstatus.LastModifiedBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.LastModifiedBy
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If p_loancaseappraisalstatus.LastModifiedOn Is Nothing OrElse p_loancaseappraisalstatus.LastModifiedOn.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = p_loancaseappraisalstatus.LastModifiedOn
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

        ' execute the command
        Try
            If transaction Is Nothing Then
                LoanCaseAppraisalStatusId = CType(db.ExecuteScalar(cmd), Integer)
            Else
                LoanCaseAppraisalStatusId = CType(db.ExecuteScalar(cmd, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' This method Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus) As Integer

        Return Update(p_loancaseappraisalstatus, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction) As Integer

        Return Update(p_loancaseappraisalstatus, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(p_loancaseappraisalstatus, Nothing, transaction, connectionStringName)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="criteria">The criteria expression</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal criteria As String) As Integer

        Return Update(p_loancaseappraisalstatus, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(p_loancaseappraisalstatus, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="transaction">DB Transaction</param>
    Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(p_loancaseappraisalstatus, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and Updates a record in the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
   ''' <returns>No of rows affected</returns>
    ''' <param name="p_loancaseappraisalstatus">The original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection String Parameter</param>
   Public Overloads Shared Function Update(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' create a Database object
        Dim db As Database

        ' check if a Connection string name is specified
        If String.IsNullOrEmpty(connectionStringName) Then

            ' create a database object for the default Connection string name
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            ' create a database object for the specified Connection string name
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' variable to hold the command to be executed
        Dim cmd As DbCommand

        Dim sbUpdateCommand As New StringBuilder

        If p_loancaseappraisalstatus.CommitteeId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
        End If

        If p_loancaseappraisalstatus.LoanCaseId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("LoanCaseId = {0}", db.BuildParameterName("LoanCaseId"))
        End If

        If p_loancaseappraisalstatus.AppraisalId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("AppraisalId = {0}", db.BuildParameterName("AppraisalId"))
        End If

        If p_loancaseappraisalstatus.TransactionDate IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If

        If p_loancaseappraisalstatus.Remarks IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If p_loancaseappraisalstatus.CreatedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If p_loancaseappraisalstatus.CreatedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If p_loancaseappraisalstatus.LastModifiedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If p_loancaseappraisalstatus.LastModifiedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sbUpdateCommand.ToString()) Then
                sbUpdateCommand.Append(", ")
            End If

            sbUpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sbUpdateCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sbUpdateCommand.AppendFormat("  where  LoanCaseAppraisalStatusId = {0}", db.BuildParameterName("LoanCaseAppraisalStatusId"))
        Else
            sbUpdateCommand.AppendFormat(" where {0}", criteria)
        End If

        sbUpdateCommand.Insert(0, "update p_LoanCaseAppraisalStatus set ")

        ' get the db command
        cmd = db.GetSqlStringCommand(sbUpdateCommand.ToString())


        If p_loancaseappraisalstatus.CommitteeId IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.CommitteeId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, p_loancaseappraisalstatus.CommitteeId)
            End If

        End If

        If p_loancaseappraisalstatus.LoanCaseId IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.LoanCaseId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loancaseappraisalstatus.LoanCaseId)
            End If

        End If

        If p_loancaseappraisalstatus.AppraisalId IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.AppraisalId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AppraisalId"), DbType.Int32, p_loancaseappraisalstatus.AppraisalId)
            End If

        End If

        If p_loancaseappraisalstatus.TransactionDate IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.TransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, p_loancaseappraisalstatus.TransactionDate)
            End If

        End If

        If p_loancaseappraisalstatus.Remarks IsNot Nothing Then

            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, p_loancaseappraisalstatus.Remarks)

        End If

        If p_loancaseappraisalstatus.CreatedBy IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancaseappraisalstatus.CreatedBy)
            End If

        End If

        If p_loancaseappraisalstatus.CreatedOn IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancaseappraisalstatus.CreatedOn)
            End If

        End If

        If p_loancaseappraisalstatus.LastModifiedBy IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancaseappraisalstatus.LastModifiedBy)
            End If

        End If

        If p_loancaseappraisalstatus.LastModifiedOn IsNot Nothing Then

            ' check for null value and add parameter
            If p_loancaseappraisalstatus.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancaseappraisalstatus.LastModifiedOn)
            End If

        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LoanCaseAppraisalStatusId"), DbType.Int32, p_loancaseappraisalstatus.LoanCaseAppraisalStatusId)
        End If

        ' execute the command
        Try
            ' check if transaction exist
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    Public Overloads Shared Function Delete(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus) As Integer

        Return Delete(p_loancaseappraisalstatus, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method deletes a record from the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    Public Overloads Shared Function Delete(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction) As Integer

        Return Delete(p_loancaseappraisalstatus, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method deletes a record from the p_LoanCaseAppraisalStatus table of database
    ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection string name</param>
    Public Overloads Shared Function Delete(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(p_loancaseappraisalstatus, Nothing, transaction, connectionStringName)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and deletes records from the p_LoanCaseAppraisalStatus table of database
   ''' </summary>
    ''' <param name="criteria">The criteria expression</param>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and deletes records from the p_LoanCaseAppraisalStatus table of database
   ''' </summary>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="connectionStringName">Connection string name</param>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and deletes records from the p_LoanCaseAppraisalStatus table of database
   ''' </summary>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="transaction">DB Transaction</param>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' This method taked a criterion expression as a string and deletes records from the p_LoanCaseAppraisalStatus table of database
   ''' </summary>
    ''' <param name="p_loancaseappraisalstatus">Original p_LoanCaseAppraisalStatus object</param>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="transaction">DB Transaction</param>
    ''' <param name="connectionStringName">Connection string name</param>
    Public Overloads Shared Function Delete(ByVal p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' create a Database object
        Dim db As Database

        ' check if a Connection string name is specified
        If String.IsNullOrEmpty(connectionStringName) Then

            ' create a database object for the default Connection string name
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            ' create a database object for the specified Connection string name
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' variable to hold the command to be executed
        Dim cmd As DbCommand

        Dim sbDeleteCommand As New StringBuilder

        ' build the delete command text
        sbDeleteCommand.AppendFormat("delete from p_LoanCaseAppraisalStatus")

        If String.IsNullOrEmpty(criteria) Then
            sbDeleteCommand.AppendFormat(" where LoanCaseAppraisalStatusId =  {0}", db.BuildParameterName("LoanCaseAppraisalStatusId"))
        Else
            sbDeleteCommand.AppendFormat(" where {0}", criteria)
        End If

        ' get the db command
        cmd = db.GetSqlStringCommand(sbDeleteCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LoanCaseAppraisalStatusId"), DbType.Int32, p_loancaseappraisalstatus.LoanCaseAppraisalStatusId)
        End If

        ' execute the command
        Try
            ' check if transaction exist
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' This method retrives records from the p_LoanCaseAppraisalStatus table of the database based on a criteria passed
    ''' </summary>
    ''' <returns>List of p_LoanCaseAppraisalStatus objects</returns>
    ''' <param name="criteria">The criteria expression</param>
    ''' <param name="connectionStringName">Connection string name</param>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanCaseAppraisalStatus)

        ' check for the criteria
        Dim sbSelectCommand As New StringBuilder("select * from p_LoanCaseAppraisalStatus")
        If Not String.IsNullOrEmpty(criteria) Then
            sbSelectCommand.Append(" where " + criteria)
        End If

        ' create a Database object
        Dim db As Database

        ' check if connectionstring name is passed
        If String.IsNullOrEmpty(connectionStringName) Then

            ' create a database object for the default Connection string name
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            ' create a database object for the specified Connection string name
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' variable to hold the data reader
        Dim dr As DbDataReader = Nothing

        Try

            ' execute the command
            dr = CType(db.ExecuteReader(CommandType.Text, sbSelectCommand.ToString()), DbDataReader)

            ' build the entity list from the DataReader
            Return BuildList(dr)

        Catch ex As Exception
            Throw ex
        Finally
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' This method retrives all the records from the p_LoanCaseAppraisalStatus table of the database
    ''' </summary>
    ''' <returns>List of p_LoanCaseAppraisalStatus objects</returns>
    Public Overloads Shared Function Retrieve() As List(Of p_LoanCaseAppraisalStatus)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' This method retrives records from the p_LoanCaseAppraisalStatus table of the database based on a criteria passed
    ''' </summary>
    ''' <returns>List of p_LoanCaseAppraisalStatus objects</returns>
    ''' <param name="criteria">The criteria expression</param>
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanCaseAppraisalStatus)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' This method retrives a record from the p_LoanCaseAppraisalStatus table of the database based on a primary key
    ''' </summary>
   ''' <returns>p_LoanCaseAppraisalStatus object</returns>
    ''' <param name="loancaseappraisalstatusid">LoanCaseAppraisalStatusId</param>
    ''' <param name="connectionStringName">Connection String Name</param>
    Public Overloads Shared Function RetrieveByKey(ByVal loancaseappraisalstatusid As Integer, ByVal connectionStringName As String) As p_LoanCaseAppraisalStatus

        Dim entities As List(Of p_LoanCaseAppraisalStatus) = Retrieve(String.Format("LoanCaseAppraisalStatusId = {0}", loancaseappraisalstatusid), connectionStringName)

        If entities.Count = 0 Then
            Return Nothing
        End If

        Return entities(0)

    End Function

    ''' <summary>
    ''' This method retrives a record from the p_LoanCaseAppraisalStatus table of the database based on a primary key
    ''' </summary>
   ''' <returns>p_LoanCaseAppraisalStatus object</returns>
    ''' <param name="loancaseappraisalstatusid">LoanCaseAppraisalStatusId</param>
    Public Overloads Shared Function RetrieveByKey(ByVal loancaseappraisalstatusid As Integer) As p_LoanCaseAppraisalStatus

        Return RetrieveByKey(loancaseappraisalstatusid, String.Empty)

    End Function


    ''' <summary>
    ''' This method builds a list of records from the p_LoanCaseAppraisalStatus table
    ''' </summary>
    ''' <param name="dataReader">SqlDataReader</param>
    ''' <returns>List of p_LoanCaseAppraisalStatus objects</returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanCaseAppraisalStatus)

        Dim entities As New List(Of p_LoanCaseAppraisalStatus)()

        While dataReader.Read()

            Dim entity As New p_LoanCaseAppraisalStatus()

            If Not IsDBNull(dataReader("LoanCaseAppraisalStatusId")) Then
                entity.LoanCaseAppraisalStatusId = CType(dataReader("LoanCaseAppraisalStatusId"), Integer)
            End If
            If Not IsDBNull(dataReader("CommitteeId")) Then
                entity.CommitteeId = CType(dataReader("CommitteeId"), Integer)
            End If
            If Not IsDBNull(dataReader("LoanCaseId")) Then
                entity.LoanCaseId = CType(dataReader("LoanCaseId"), Integer)
            End If
            If Not IsDBNull(dataReader("AppraisalId")) Then
                entity.AppraisalId = CType(dataReader("AppraisalId"), Integer)
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                entity.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                entity.Remarks = CType(dataReader("Remarks"), String)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                entity.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                entity.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                entity.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                entity.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            entities.Add(entity)

        End While

        Return entities

    End Function

#End Region

#Region "ToEntityList Method"

    ''' <summary>
    ''' This method converts the datatable to the list of entities
    ''' </summary>
    ''' <returns>List of p_LoanCaseAppraisalStatus objects</returns>
    ''' <param name="dt">DataTable</param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanCaseAppraisalStatus)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        ' create the list to hold the new entity list
        Dim p_loancaseappraisalstatusList As New List(Of p_LoanCaseAppraisalStatus)

        ' create a new p_LoanCaseAppraisalStatus entity
        Dim p_loancaseappraisalstatus As New p_LoanCaseAppraisalStatus()

        ' get the property collection of p_LoanCaseAppraisalStatus entity
        Dim properties = p_loancaseappraisalstatus.[GetType]().GetProperties()

        ' declare the source datarow
        Dim sourceRow As DataRow

        ' fill the p_LoanCaseAppraisalStatusList
        For i As Integer = 0 To dt.Rows.Count - 1

            ' get the current source data row
            sourceRow = dt.Rows(i)

            ' create a new p_LoanCaseAppraisalStatus object
            p_loancaseappraisalstatus = New p_LoanCaseAppraisalStatus()

            For Each pi As PropertyInfo In properties

                If sourceRow(pi.Name) Is DBNull.Value Then
                    pi.SetValue(p_loancaseappraisalstatus, Nothing, Nothing)
                Else
                    pi.SetValue(p_loancaseappraisalstatus, sourceRow(pi.Name), Nothing)
                End If

            Next

            ' add the p_loancaseappraisalstatus object to entity list
            p_loancaseappraisalstatusList.Add(p_loancaseappraisalstatus)

        Next

        p_loancaseappraisalstatus = Nothing
        properties = Nothing

        ' return the entity list
        Return p_loancaseappraisalstatusList

    End Function

    ''' <summary>
    ''' This method converts the entity list into the datatable
    ''' </summary>
    ''' <returns>Datatable</returns>
    ''' <param name="p_loancaseappraisalstatusList">List of p_LoanCaseAppraisalStatus objects</param>
    Public Shared Function ToDataTable(ByVal p_loancaseappraisalstatusList As List(Of p_LoanCaseAppraisalStatus)) As DataTable

        If p_loancaseappraisalstatusList.Count = 0 Then
            Return Nothing
        End If

        'create a instance of the property collection class
        Dim properties = p_loancaseappraisalstatusList(0).[GetType]().GetProperties()

        'create the datatable object 
        Dim dt As New DataTable()

        ' Add Columns from properties
        For i As Integer = 0 To properties.Length - 1

            Dim pi As PropertyInfo = properties(i)

            ' if the property is of generic type
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If

        Next

        For i As Integer = 0 To p_loancaseappraisalstatusList.Count - 1

            ' create the new row object
            Dim dr As DataRow = dt.NewRow()

            ' get the current p_loancaseappraisalstatus object
            Dim p_loancaseappraisalstatus As p_LoanCaseAppraisalStatus = p_loancaseappraisalstatusList(i)

            For Each pi As PropertyInfo In properties

                If pi.GetValue(p_loancaseappraisalstatus, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(p_loancaseappraisalstatus, Nothing)
                End If

            Next

            ' add the row to datatable
            dt.Rows.Add(dr)

        Next

        properties = Nothing

        Return dt

    End Function

#End Region

End Class
End Namespace
