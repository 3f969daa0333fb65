Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Namespace DataAccessLayer
Public Class p_LoanPurposeDalc

#Region "Public Methods"

    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose)

        Insert(p_loanpurpose, Nothing, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, connectionStringName As String)

        Insert(p_loanpurpose, Nothing, connectionStringName, 0)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="LoanPurposeId">Returns the new identity value for the primary key field, <c>LoanPurposeId</c></param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, ByRef LoanPurposeId As Integer)

        Insert(p_loanpurpose, Nothing, String.Empty, LoanPurposeId)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    ''' <param name="LoanPurposeId">Returns the new identity value for the primary key field, <c>LoanPurposeId</c></param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, connectionStringName As String, ByRef LoanPurposeId As Integer)

        Insert(p_loanpurpose, Nothing, connectionStringName, LoanPurposeId)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    ''' <param name="LoanPurposeId">Returns the new identity value for the primary key field, <c>LoanPurposeId</c></param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction, ByRef LoanPurposeId As Integer)

        Insert(p_loanpurpose, transaction, String.Empty, LoanPurposeId)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction, connectionStringName As String)

        Insert(p_loanpurpose, transaction, connectionStringName, 0)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction)

        Insert(p_loanpurpose, transaction, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Create a new instance of <see cref="p_LoanPurpose "/> class. Returns the primary key of inserted row.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be inserted as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    ''' <param name="LoanPurposeId">Returns the new identity value for the primary key field, <c>LoanPurposeId</c></param>
    Public Shared Sub Insert(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction, connectionStringName As String, ByRef LoanPurposeId As Integer)

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()

        sqlCommand.Append("insert into p_LoanPurpose(")
        sqlCommand.Append("[LoanPurposeTypeId], [Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", database.BuildParameterName("LoanPurposeTypeId"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Code"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Status"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        sqlCommand.Append(" select scope_identity()")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        Dim paramLoanPurposeTypeId As Object
        If p_loanpurpose.LoanPurposeTypeId IsNot Nothing Then
            paramLoanPurposeTypeId = p_loanpurpose.LoanPurposeTypeId
        Else
            paramLoanPurposeTypeId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LoanPurposeTypeId"), DbType.Int32, paramLoanPurposeTypeId)

        Dim paramCode As Object
        If p_loanpurpose.Code IsNot Nothing Then
            paramCode = p_loanpurpose.Code
        Else
            paramCode = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, paramCode)

        Dim paramName As Object
        If p_loanpurpose.Name IsNot Nothing Then
            paramName = p_loanpurpose.Name
        Else
            paramName = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, paramName)

        Dim paramRemarks As Object
        If p_loanpurpose.Remarks IsNot Nothing Then
            paramRemarks = p_loanpurpose.Remarks
        Else
            paramRemarks = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, paramRemarks)

        Dim paramStatus As Object
        If p_loanpurpose.Status IsNot Nothing Then
            paramStatus = p_loanpurpose.Status
        Else
            paramStatus = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, paramStatus)

        Dim paramCreatedBy As Object
        If p_loanpurpose.CreatedBy IsNot Nothing Then
            paramCreatedBy = p_loanpurpose.CreatedBy
        Else
            paramCreatedBy = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, paramCreatedBy)

        Dim paramCreatedOn As Object
        If p_loanpurpose.CreatedOn IsNot Nothing AndAlso p_loanpurpose.CreatedOn.Value <> DateTime.MinValue Then
            paramCreatedOn = p_loanpurpose.CreatedOn
        Else
            paramCreatedOn = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, paramCreatedOn)

        Dim paramLastModifiedBy As Object
        If p_loanpurpose.LastModifiedBy IsNot Nothing Then
            paramLastModifiedBy = p_loanpurpose.LastModifiedBy
        Else
            paramLastModifiedBy = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, paramLastModifiedBy)

        Dim paramLastModifiedOn As Object
        If p_loanpurpose.LastModifiedOn IsNot Nothing AndAlso p_loanpurpose.LastModifiedOn.Value <> DateTime.MinValue Then
            paramLastModifiedOn = p_loanpurpose.LastModifiedOn
        Else
            paramLastModifiedOn = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramLastModifiedOn)

        Try
            If transaction Is Nothing Then
                LoanPurposeId = CType(database.ExecuteScalar(dbCommand), Integer)
            Else
                LoanPurposeId = CType(database.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. 
    ''' Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose) As Integer

        Return Update(p_loanpurpose, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction) As Integer

        Return Update(p_loanpurpose, Nothing, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="transaction">Transaction object</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Update(p_loanpurpose, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="criteria">Sql criteria string, used to Update a set of records which satisfy the criteria specified.</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, criteria As String) As Integer

        Return Update(p_loanpurpose, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="criteria">Sql criteria string, used to Update a set of records which satisfy the criteria specified.</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, criteria As String, connectionStringName As String) As Integer

        Return Update(p_loanpurpose, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="criteria">Sql criteria string, used to Update a set of records which satisfy the criteria specified.</param>
    ''' <param name="transaction">Transaction object</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, criteria As String, transaction As DbTransaction) As Integer

        Return Update(p_loanpurpose, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Updates the current instance of <see cref="p_LoanPurpose "/> class. Returns number of rows affected.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object to be updated as a row in <c>p_LoanPurpose</c> table</param>
    ''' <param name="criteria">Sql criteria string, used to Update a set of records which satisfy the criteria specified.</param>
    ''' <param name="transaction">Transaction object</param>
    ''' <param name="connectionStringName">Connection string to the database</param>
    Public Shared Function Update(p_loanpurpose As Model.p_LoanPurpose, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()

        If p_loanpurpose.LoanPurposeTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LoanPurposeTypeId = {0}", database.BuildParameterName("LoanPurposeTypeId"))
        End If
        If p_loanpurpose.Code IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Code = {0}", database.BuildParameterName("Code"))
        End If
        If p_loanpurpose.Name IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
        End If
        If p_loanpurpose.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
        End If
        If p_loanpurpose.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
        End If
        If p_loanpurpose.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If
        If p_loanpurpose.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If
        If p_loanpurpose.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If
        If p_loanpurpose.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  LoanPurposeId = {0}", database.BuildParameterName("LoanPurposeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update p_LoanPurpose set ")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        If p_loanpurpose.LoanPurposeTypeId IsNot Nothing Then
            If p_loanpurpose.LoanPurposeTypeId = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LoanPurposeTypeId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LoanPurposeTypeId"), DbType.Int32, p_loanpurpose.LoanPurposeTypeId)
            End If
        End If
        If p_loanpurpose.Code IsNot Nothing Then

            database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, p_loanpurpose.Code)
        End If
        If p_loanpurpose.Name IsNot Nothing Then

            database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, p_loanpurpose.Name)
        End If
        If p_loanpurpose.Remarks IsNot Nothing Then

            database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, p_loanpurpose.Remarks)
        End If
        If p_loanpurpose.Status IsNot Nothing Then
            If p_loanpurpose.Status = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, p_loanpurpose.Status)
            End If
        End If
        If p_loanpurpose.CreatedBy IsNot Nothing Then
            If p_loanpurpose.CreatedBy = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_loanpurpose.CreatedBy)
            End If
        End If
        If p_loanpurpose.CreatedOn IsNot Nothing Then
            If p_loanpurpose.CreatedOn = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanpurpose.CreatedOn)
            End If
        End If
        If p_loanpurpose.LastModifiedBy IsNot Nothing Then
            If p_loanpurpose.LastModifiedBy = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanpurpose.LastModifiedBy)
            End If
        End If
        If p_loanpurpose.LastModifiedOn IsNot Nothing Then
            If p_loanpurpose.LastModifiedOn = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanpurpose.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("LoanPurposeId"), DbType.Int32, p_loanpurpose.LoanPurposeId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch exp As Exception
            Throw exp
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object whose row is to be deleted.</param>
    Public Shared Function Delete(p_loanpurpose As Model.p_LoanPurpose) As Integer

        Return Delete(p_loanpurpose, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object whose row is to be deleted.</param>
    ''' <param name="transaction">Transaction object.</param>
    Public Shared Function Delete(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction) As Integer

        Return Delete(p_loanpurpose, Nothing, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object whose row is to be deleted.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection string to the database.</param>
    Public Shared Function Delete(p_loanpurpose As Model.p_LoanPurpose, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Delete(p_loanpurpose, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">Sql criteria string, used to delete a set of records which satisfy the criteria specified.</param>
    Public Shared Function Delete(criteria As String) As Integer

        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">Sql criteria string, used to delete a set of records which satisfy the criteria specified.</param>
    ''' <param name="connectionStringName">Connection string to the database.</param>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">Sql criteria string, used to delete a set of records which satisfy the criteria specified.</param>
    ''' <param name="transaction">Transaction object.</param>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Deletes a row from the <c>p_LoanPurpose</c> table. Returns number of rows deleted.
    ''' </summary>
    ''' <param name="p_loanpurpose">Object whose row is to be deleted.</param>
    ''' <param name="criteria">Sql criteria string, used to delete a set of records which satisfy the criteria specified.</param>
    ''' <param name="transaction">Transaction object.</param>
    ''' <param name="connectionStringName">Connection string to the database.</param>
    Public Shared Function Delete(p_loanpurpose As Model.p_LoanPurpose, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim database As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()

        sqlCommand.AppendFormat("delete from p_LoanPurpose")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where LoanPurposeId =  {0}", database.BuildParameterName("LoanPurposeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("LoanPurposeId"), DbType.Int32, p_loanpurpose.LoanPurposeId)
        End If

        Try
            If transaction Is Nothing Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch exp As Exception
            Throw exp
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Retrieves a row from the <c>p_LoanPurpose</c> table.
    ''' </summary>
    ''' <param name="criteria">Sql criteria string, used to retrieve a set of records which satisfy the criteria specified.</param>
    ''' <param name="connectionStringName">Connection string to the database.</param>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Model.p_LoanPurpose)

        Dim database As Database
        Dim sqlCommand As String = "select * from p_LoanPurpose"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = CType(database.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dataReader)

        Catch exp As Exception
            Throw exp

        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a row from the <c>p_LoanPurpose</c> table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Model.p_LoanPurpose)

        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a row from the <c>p_LoanPurpose</c> table.
    ''' </summary>
    ''' <param name="criteria">Sql criteria string, used to retrieve a set of records which satisfy the criteria specified.</param>
    Public Shared Function Retrieve(criteria As String) As List(Of Model.p_LoanPurpose)

        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Retrieves a single row from the <c>p_LoanPurpose</c> table. Returns an instance of <see cref="p_LoanPurpose "/> class.
    ''' </summary>
    ''' <param name="loanpurposeid">Primary key field, <c>LoanPurposeId</c>, of the table.</param>
    ''' <param name="connectionStringName">Connection string to the database.</param>
    Public Shared Function RetrieveByKey(loanpurposeid As Int32, connectionStringName As String) As Model.p_LoanPurpose

        Dim list As List(Of Model.p_LoanPurpose) = Retrieve(String.Format("LoanPurposeId = {0}", loanpurposeid), connectionStringName)

        If list.Count = 0 Then
            Return Nothing
        End If

        Return list.Item(0)
    End Function

    ''' <summary>
    ''' Retrieves a single row from the <c>p_LoanPurpose</c> table. Returns an instance of <see cref="p_LoanPurpose "/> class.
    ''' </summary>
    ''' <param name="loanpurposeid">Primary key field, <c>LoanPurposeId</c>, of the table.</param>
    Public Shared Function RetrieveByKey(loanpurposeid As Int32) As Model.p_LoanPurpose

        Return RetrieveByKey(loanpurposeid, String.Empty)
    End Function


#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Reads data from the DbDataReader object and populates an instance of
    ''' the <see cref="p_LoanPurpose"/> class.
    ''' </summary>
    ''' <param name="dataReader"><c>DbDataReader</c> object resulting from the execution of a SQL SELECT query</param>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Model.p_LoanPurpose)
        Dim l_p_LoanPurposeList As New List(Of Model.p_LoanPurpose)
        Dim l_p_LoanPurpose As Model.p_LoanPurpose
        While dataReader.Read()
            l_p_LoanPurpose = New Model.p_LoanPurpose
            If Not Information.IsDBNull(dataReader("LoanPurposeId")) Then
                l_p_LoanPurpose.LoanPurposeId = CInt(dataReader("LoanPurposeId"))
            End If

            If Not Information.IsDBNull(dataReader("LoanPurposeTypeId")) Then
                l_p_LoanPurpose.LoanPurposeTypeId = CInt(dataReader("LoanPurposeTypeId"))
            End If

            If Not Information.IsDBNull(dataReader("Code")) Then
                l_p_LoanPurpose.Code = CStr(dataReader("Code"))
            End If

            If Not Information.IsDBNull(dataReader("Name")) Then
                l_p_LoanPurpose.Name = CStr(dataReader("Name"))
            End If

            If Not Information.IsDBNull(dataReader("Remarks")) Then
                l_p_LoanPurpose.Remarks = CStr(dataReader("Remarks"))
            End If

            If Not Information.IsDBNull(dataReader("Status")) Then
                l_p_LoanPurpose.Status = CInt(dataReader("Status"))
            End If

            If Not Information.IsDBNull(dataReader("CreatedBy")) Then
                l_p_LoanPurpose.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not Information.IsDBNull(dataReader("CreatedOn")) Then
                l_p_LoanPurpose.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not Information.IsDBNull(dataReader("LastModifiedBy")) Then
                l_p_LoanPurpose.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not Information.IsDBNull(dataReader("LastModifiedOn")) Then
                l_p_LoanPurpose.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            l_p_LoanPurposeList.Add(l_p_LoanPurpose)
        End While

        Return l_p_LoanPurposeList

    End Function

    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Model.p_LoanPurpose)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_loanpurposeList As New List(Of Model.p_LoanPurpose)
        Dim rowCount As Integer
        Dim row As DataRow

        Dim p_loanpurpose As New Model.p_LoanPurpose
        Dim properties() As PropertyInfo = p_loanpurpose.GetType().GetProperties()

        For rowCount = 0 To dt.Rows.Count - 1
            row = dt.Rows(rowCount)
            p_loanpurpose = New Model.p_LoanPurpose()
            For Each pInfo As PropertyInfo In properties
                If row(pInfo.Name) Is DBNull.Value Then
                    pInfo.SetValue(p_loanpurpose, Nothing, Nothing)
                Else
                    pInfo.SetValue(p_loanpurpose, row(pInfo.Name), Nothing)
                End If
            Next
            p_loanpurposeList.Add(p_loanpurpose)
        Next
        p_loanpurpose = Nothing
        properties = Nothing

        Return p_loanpurposeList

    End Function


    Public Shared Function ToDataTable(p_loanpurposeList As List(Of Model.p_LoanPurpose)) As DataTable

        If p_loanpurposeList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As PropertyInfo = p_loanpurposeList(0).GetType().GetProperties()
        Dim dataTable As New DataTable()
        Dim rowCount As Integer = 0

        While rowCount < properties.Length
            Dim propertyInfo As PropertyInfo = properties(rowCount)
            If propertyInfo.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType((propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "")).Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
            rowCount = rowCount + 1
        End While

        rowCount = 0
        While rowCount < p_loanpurposeList.Count
            Dim p_loanpurpose As Model.p_LoanPurpose = p_loanpurposeList(rowCount)
            Dim newRow As DataRow = dataTable.NewRow()
            For Each pInfo As PropertyInfo In properties
                If pInfo.GetValue(p_loanpurpose, Nothing) Is Nothing Then
                    newRow(pInfo.Name) = DBNull.Value
                Else
                    newRow(pInfo.Name) = pInfo.GetValue(p_loanpurpose, Nothing)
                End If
            Next
            dataTable.Rows.Add(newRow)
            rowCount = rowCount + 1
        End While
        properties = Nothing

        Return dataTable
    End Function

#End Region

End Class
End Namespace
