#Region "Namespace imports"
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

''' <summary>
''' 
''' Class for DALC class for the table b_GLOpeningBalance.
''' </summary>
''' <remarks>
''' </remarks>

Public Class b_GLOpeningBalanceDalc

#Region "CRUD Methods"

    ''' <summary>
    ''' Method to Insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance)

        Insert(b_glopeningbalance, Nothing, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Method to Insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal connectionStringName As String)

        Insert(b_glopeningbalance, Nothing, connectionStringName, Nothing)

    End Sub
	
	
	    ''' <summary>
	    ''' Method to insert a record into the b_GLOpeningBalance table.
	    ''' </summary>
	    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
	    ''' <param name="GLOpeningBalanceId">Last generated GLOpeningBalanceId</param>
	    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance,
	                             ByRef GLOpeningBalanceId As Integer)

	        Insert(b_glopeningbalance, Nothing, String.Empty, GLOpeningBalanceId)

	    End Sub
	
	    ''' <summary>
	    ''' Method to insert a record into the b_GLOpeningBalance table.
	    ''' </summary>
	    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
	    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
	    ''' <param name="GLOpeningBalanceId">Last generated GLOpeningBalanceId</param>
	    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, 
							     ByVal connectionStringName As String, _
	                             ByRef GLOpeningBalanceId As Integer)

		    Insert(b_glopeningbalance, Nothing, connectionStringName, GLOpeningBalanceId) 

	    End Sub
	
    ''' <summary>
    ''' Method to Insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="transaction">The Database transaction object</param>
    ''' <param name="GLOpeningBalanceId">The Last Generated GLOpeningBalanceId</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction, _
                             ByRef GLOpeningBalanceId As Integer)

        Insert(b_glopeningbalance, transaction, String.Empty, GLOpeningBalanceId)

    End Sub
	
	
    ''' <summary>
    ''' Method to Insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="transaction">The Database transaction object</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction, _
                             ByVal connectionStringName As String)

        Insert(b_glopeningbalance, transaction, connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' Method to Insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="transaction">The Database transaction object</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction)

        Insert(b_glopeningbalance, transaction, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' Method to insert a record into the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="transaction">The Database transaction object</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    ''' <param name="GLOpeningBalanceId">Last generated GLOpeningBalanceId</param>
    Public Shared Sub Insert(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction, _
                             ByVal connectionStringName As String, ByRef GLOpeningBalanceId As Integer)

        Dim dbManager As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

		Dim sqlQuery As New System.Text.StringBuilder

		sqlQuery.Append("insert into b_GLOpeningBalance(")
        sqlQuery.Append("[OpeningBalanceDate], [FinancialYearId], [AccountHeadId], [OpeningBalance], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")

        sqlQuery.AppendFormat("{0}", dbManager.BuildParameterName("OpeningBalanceDate"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("FinancialYearId"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("AccountHeadId"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("OpeningBalance"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")

        'Retrive the last generated identity value
        sqlQuery.Append(" select scope_identity()")

        command = dbManager.GetSqlStringCommand(sqlQuery.ToString())

		Dim inValue As Object

		If (b_glopeningbalance.OpeningBalanceDate IsNot Nothing AndAlso b_glopeningbalance.OpeningBalanceDate.Value <> DateTime.MinValue) Then
            inValue = b_glopeningbalance.OpeningBalanceDate
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, inValue)

        If (b_glopeningbalance.FinancialYearId IsNot Nothing) Then
            inValue = b_glopeningbalance.FinancialYearId
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("FinancialYearId"), DbType.Int32, inValue)

        If (b_glopeningbalance.AccountHeadId IsNot Nothing) Then
            inValue = b_glopeningbalance.AccountHeadId
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, inValue)

        If (b_glopeningbalance.OpeningBalance IsNot Nothing) Then
            inValue = b_glopeningbalance.OpeningBalance
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalance"), DbType.Decimal, inValue)

        If (b_glopeningbalance.CreatedBy IsNot Nothing) Then
            inValue = b_glopeningbalance.CreatedBy
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, inValue)

        If (b_glopeningbalance.CreatedOn IsNot Nothing AndAlso b_glopeningbalance.CreatedOn.Value <> DateTime.MinValue) Then
            inValue = b_glopeningbalance.CreatedOn
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, inValue)

        If (b_glopeningbalance.LastModifiedBy IsNot Nothing) Then
            inValue = b_glopeningbalance.LastModifiedBy
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, inValue)

        If (b_glopeningbalance.LastModifiedOn IsNot Nothing AndAlso b_glopeningbalance.LastModifiedOn.Value <> DateTime.MinValue) Then
            inValue = b_glopeningbalance.LastModifiedOn
        Else
            inValue = DBNull.Value
        End If

        dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, inValue)

        Try

            If transaction Is Nothing Then
                GLOpeningBalanceId = CInt(dbManager.ExecuteScalar(command))
            Else
                GLOpeningBalanceId = CInt(dbManager.ExecuteScalar(command, transaction))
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

    End Sub


    ''' <summary>
    ''' Method to update a record in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance) As Integer

        Dim affectedRecords As Integer = Update(b_glopeningbalance, Nothing, Nothing, String.Empty)

        Return affectedRecords

    End Function


    ''' <summary>
    ''' Method to update a record in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="transaction">The DbTransaction object</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction) As Integer

        Dim affectedRecords As Integer = Update(b_glopeningbalance, Nothing, transaction, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to update record(s) in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="transaction">The DbTransaction object</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    ''' <returns>The number of affected records.</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Update(b_glopeningbalance, Nothing, transaction, connectionStringName)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to update a record in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="criteria">The where clause of the update query</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal criteria As String) As Integer

        Dim affectedRecords As Integer = Update(b_glopeningbalance, criteria, Nothing, String.Empty)

        Return affectedRecords

    End Function
	
	    ''' <summary>
	    ''' Method to update a record in the b_GLOpeningBalance table.
	    ''' </summary>
	    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
	    ''' <param name="criteria">The where clause of the update query</param>
	    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
	    ''' <returns>The number of affected records.</returns>
	    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, 
	                                  ByVal criteria As String, ByVal connectionStringName As String) As Integer
	
		    Dim affectedRecords As Integer = Update(b_glopeningbalance, criteria, Nothing, connectionStringName)
	
	        Return affectedRecords
	
	    End Function
	
    ''' <summary>
    ''' Method to update a record in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="criteria">The where clause of the update query</param>
    ''' <param name="transaction">The DbTransaction object</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim affectedRecords As Integer = Update(b_glopeningbalance, criteria, transaction, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to update record in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <param name="criteria">The where clause of the update query</param>
    ''' <param name="transaction">The DbTransaction object</param>
    ''' <param name="connectionStringName">The connectionStringName</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Update(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim dbManager As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sqlQuery As New System.Text.StringBuilder

        If (b_glopeningbalance.OpeningBalanceDate IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("OpeningBalanceDate = {0}", dbManager.BuildParameterName("OpeningBalanceDate"))

        End If
        If (b_glopeningbalance.FinancialYearId IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("FinancialYearId = {0}", dbManager.BuildParameterName("FinancialYearId"))

        End If
        If (b_glopeningbalance.AccountHeadId IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("AccountHeadId = {0}", dbManager.BuildParameterName("AccountHeadId"))

        End If
        If (b_glopeningbalance.OpeningBalance IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("OpeningBalance = {0}", dbManager.BuildParameterName("OpeningBalance"))

        End If
        If (b_glopeningbalance.CreatedBy IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedBy = {0}", dbManager.BuildParameterName("CreatedBy"))

        End If
        If (b_glopeningbalance.CreatedOn IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("CreatedOn = {0}", dbManager.BuildParameterName("CreatedOn"))

        End If
        If (b_glopeningbalance.LastModifiedBy IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedBy = {0}", dbManager.BuildParameterName("LastModifiedBy"))

        End If
        If (b_glopeningbalance.LastModifiedOn IsNot Nothing) Then

            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If

            sqlQuery.AppendFormat("LastModifiedOn = {0}", dbManager.BuildParameterName("LastModifiedOn"))

        End If

        If sqlQuery.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  GLOpeningBalanceId = {0}", dbManager.BuildParameterName("GLOpeningBalanceId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlQuery.Insert(0, "update b_GLOpeningBalance set ")

        command = dbManager.GetSqlStringCommand(sqlQuery.ToString())

        If b_glopeningbalance.OpeningBalanceDate IsNot Nothing Then

            If b_glopeningbalance.OpeningBalanceDate.Value = Date.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalanceDate"), DbType.DateTime, b_glopeningbalance.OpeningBalanceDate)
            End If
        End If
        If b_glopeningbalance.FinancialYearId IsNot Nothing Then

            If b_glopeningbalance.FinancialYearId.Value = Integer.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("FinancialYearId"), DbType.Int32, b_glopeningbalance.FinancialYearId)
            End If
        End If
        If b_glopeningbalance.AccountHeadId IsNot Nothing Then

            If b_glopeningbalance.AccountHeadId.Value = Integer.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("AccountHeadId"), DbType.Int32, b_glopeningbalance.AccountHeadId)
            End If
        End If
        If b_glopeningbalance.OpeningBalance IsNot Nothing Then

            If b_glopeningbalance.OpeningBalance.Value = Decimal.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalance"), DbType.Decimal, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("OpeningBalance"), DbType.Decimal, b_glopeningbalance.OpeningBalance)
            End If
        End If
        If b_glopeningbalance.CreatedBy IsNot Nothing Then

            If b_glopeningbalance.CreatedBy.Value = Integer.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, b_glopeningbalance.CreatedBy)
            End If
        End If
        If b_glopeningbalance.CreatedOn IsNot Nothing Then

            If b_glopeningbalance.CreatedOn.Value = Date.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, b_glopeningbalance.CreatedOn)
            End If
        End If
        If b_glopeningbalance.LastModifiedBy IsNot Nothing Then

            If b_glopeningbalance.LastModifiedBy.Value = Integer.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, b_glopeningbalance.LastModifiedBy)
            End If
        End If
        If b_glopeningbalance.LastModifiedOn IsNot Nothing Then

            If b_glopeningbalance.LastModifiedOn.Value = Date.MinValue Then
                dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_glopeningbalance.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            dbManager.AddInParameter(command, dbManager.BuildParameterName("GLOpeningBalanceId"), DbType.Int32, b_glopeningbalance.GLOpeningBalanceId)
        End If

        Dim affectedRecords As Integer

        Try
            If transaction Is Nothing Then

                affectedRecords = dbManager.ExecuteNonQuery(command)
            Else
                affectedRecords = dbManager.ExecuteNonQuery(command, transaction)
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
        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">The b_GLOpeningBalance model</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal b_glopeningbalance As b_GLOpeningBalance) As Integer

        Dim affectedRecords As Integer = Delete(b_glopeningbalance, Nothing, Nothing, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="b_glopeningbalance">The b_GLOpeningBalance model</param>
    ''' <param name="transaction">The Database transaction object</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction) As Integer

        Dim affectedRecords As Integer = Delete(b_glopeningbalance, Nothing, transaction, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to Delete a record from the b_GLOpeningBalance table by its primary key.
    ''' </summary>
    ''' <param name="transaction">The Database transaction object</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    ''' <param name="b_glopeningbalance">Model of b_GLOpeningBalance table</param>
    ''' <returns>The number of affected records.</returns>
    Public Shared Function Delete(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Delete(b_glopeningbalance, Nothing, transaction, connectionStringName)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="criteria">The where clause of the delete query.</param>
    ''' <returns>The number of effected records.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="criteria">The where clause of the delete query.</param>
    ''' <param name="connectionStringName">The connectionStringName</param>
    ''' <returns>The number of effected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="criteria">The where clause of the delete query.</param>
    ''' <param name="transaction">The database transaction object</param>
    ''' <returns>The number of effected records.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim affectedRecords As Integer = Delete(Nothing, criteria, transaction, String.Empty)

        Return affectedRecords

    End Function

    ''' <summary>
    ''' Method to delete a record from the b_GLOpeningBalance table
    ''' </summary>
    ''' <param name="b_glopeningbalance">The b_GLOpeningBalance model</param>
    ''' <param name="criteria">The where clause of the delete query.</param>
    ''' <param name="transaction">The database transaction object</param>
    ''' <param name="connectionStringName">The connectionStringName</param>
    ''' <returns>The number of effected records.</returns>
    Public Shared Function Delete(ByVal b_glopeningbalance As b_GLOpeningBalance, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim dbManager As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand

        Dim sqlQuery As New System.Text.StringBuilder

        sqlQuery.AppendFormat("delete from b_GLOpeningBalance")

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where GLOpeningBalanceId =  {0}", dbManager.BuildParameterName("GLOpeningBalanceId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        command = dbManager.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            dbManager.AddInParameter(command, dbManager.BuildParameterName("GLOpeningBalanceId"), DbType.Int32, b_glopeningbalance.GLOpeningBalanceId)
        End If

        Dim affectedRecords As Integer

        Try

            If transaction Is Nothing Then
                affectedRecords = dbManager.ExecuteNonQuery(command)
            Else
                affectedRecords = dbManager.ExecuteNonQuery(command, transaction)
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

        Return affectedRecords

    End Function

#End Region	
	
#Region "Retrieve Methods"
	
    ''' <summary>
    ''' Method to retrieve record(s) in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="criteria">The where clause of the select query.</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    ''' <returns>List of  Pelravia.Bank.Model.b_GLOpeningBalance objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_GLOpeningBalance)

        Dim sqlQuery As String = "select * from b_GLOpeningBalance"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery &= " where " & criteria
        End If

        Dim dbManager As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim reader As DbDataReader = Nothing

        Try
            reader = DirectCast(dbManager.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

            Return BuildList(reader)

        Catch ex As Exception
            Throw ex
        Finally

            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Method to retrieve record(s) in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <returns>List of  Pelravia.Bank.Model.b_GLOpeningBalance objects.</returns>
    Public Shared Function Retrieve() As List(Of b_GLOpeningBalance)

        Dim list As List(Of b_GLOpeningBalance) = Retrieve(String.Empty, String.Empty)
        Return list

    End Function
	
    ''' <summary>
    ''' Method to retrieve record(s) in the b_GLOpeningBalance table.
    ''' </summary>
    ''' <param name="criteria">The where clause of the select query.</param>
    ''' <returns>List of  Pelravia.Bank.Model.b_GLOpeningBalance objects.</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_GLOpeningBalance)

        Dim list As List(Of b_GLOpeningBalance) = Retrieve(criteria, String.Empty)
        Return list

    End Function

    ''' <summary>
    ''' Method to retrieve a record from the b_GLOpeningBalance table by its primary key.
    ''' </summary>
    ''' <param name="glopeningbalanceid">GLOpeningBalanceId</param>
    ''' <param name="connectionStringName">Connectionstring of the configuration file</param>
    ''' <returns>Model of b_GLOpeningBalance table</returns>
    Public Shared Function RetrieveByKey(ByVal glopeningbalanceid As Integer, ByVal connectionStringName As String) As b_GLOpeningBalance

        Dim rowCount As Integer

        Dim list As List(Of b_GLOpeningBalance) = Retrieve(String.Format("GLOpeningBalanceId = {0}", glopeningbalanceid), connectionStringName)

        rowCount = list.Count

        If rowCount = 0 Then
            Return Nothing
        End If

        Return list(0)

    End Function

    ''' <summary>
    ''' Method to retrieve a record from the b_GLOpeningBalance table by its primary key.
    ''' </summary>
    ''' <param name="glopeningbalanceid">GLOpeningBalanceId</param>
    ''' <returns>Model of b_GLOpeningBalance table</returns>
    Public Shared Function RetrieveByKey(ByVal glopeningbalanceid As Integer) As b_GLOpeningBalance

        Dim model As b_GLOpeningBalance = RetrieveByKey(glopeningbalanceid, String.Empty)
        Return model

    End Function

    ''' <summary>
    ''' Method to Create a List of  Pelravia.Bank.Model.b_GLOpeningBalance objects.
    ''' </summary>
    ''' <param name="dataReader">DbDataReader object</param>
    ''' <returns>List<Pelravia.Bank.Model.b_GLOpeningBalance></returns>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_GLOpeningBalance)

        Dim model As b_GLOpeningBalance

        Dim list As New List(Of b_GLOpeningBalance)

        While dataReader.Read()

            model = New b_GLOpeningBalance

            If Not IsDBNull(dataReader.Item("GLOpeningBalanceId")) Then
                model.GLOpeningBalanceId = CInt(dataReader.Item("GLOpeningBalanceId"))
            End If

            If Not IsDBNull(dataReader.Item("OpeningBalanceDate")) Then
                model.OpeningBalanceDate = CDate(dataReader.Item("OpeningBalanceDate"))
            End If
            If Not IsDBNull(dataReader.Item("FinancialYearId")) Then
                model.FinancialYearId = CInt(dataReader.Item("FinancialYearId"))
            End If
            If Not IsDBNull(dataReader.Item("AccountHeadId")) Then
                model.AccountHeadId = CInt(dataReader.Item("AccountHeadId"))
            End If
            If Not IsDBNull(dataReader.Item("OpeningBalance")) Then
                model.OpeningBalance = CDec(dataReader.Item("OpeningBalance"))
            End If
            If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                model.CreatedBy = CInt(dataReader.Item("CreatedBy"))
            End If
            If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                model.CreatedOn = CDate(dataReader.Item("CreatedOn"))
            End If
            If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                model.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                model.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
            End If
            list.Add(model)

        End While


        Return list

    End Function

    ''' <summary>
    ''' Turns the b_GLOpeningBalance data with associated nested data rows into
    ''' a list nested within another list.
    ''' </summary>
    ''' <param name="dt">The DataTable containing the results</param>
    ''' <returns>List(Of b_GLOpeningBalance)) if records found. Nothing if no records found.</returns>
    ''' <remarks>
    ''' The function will return data if any records are found regardless of 
    ''' how many join tables were involved in the query.
    ''' </remarks>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_GLOpeningBalance)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim model As b_GLOpeningBalance


        Dim objectList As New List(Of b_GLOpeningBalance)

        model = New b_GLOpeningBalance

        'Grab all properties
        Dim properties() As Reflection.PropertyInfo =
                model.GetType.GetProperties()
        Dim dr As DataRow

        For x = 0 To dt.Rows.Count - 1
            'Grab a single row
            dr = dt.Rows(x)

            'New Object for collection
            model = New b_GLOpeningBalance

            'Assign value to every property of custom object
            For Each prop As Reflection.PropertyInfo In properties
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(model, Nothing, Nothing)
                Else
                    prop.SetValue(model, dr(prop.Name), Nothing)
                End If
            Next
            'Add object to collection
            objectList.Add(model)
        Next

        model = Nothing
        properties = Nothing
        Return objectList

    End Function
#End Region

#Region "ToDataTable"
	
    ''' <summary>
    ''' Turns the b_GLOpeningBalance data with associated nested data rows into
    ''' a Datatable.
    ''' </summary>
    ''' <param name="b_glopeningbalanceList">The List </param>
    ''' <returns>Datattable if records found. Nothing if no records found.</returns>
    Public Shared Function ToDataTable(ByVal b_glopeningbalanceList As List(Of b_GLOpeningBalance)) As DataTable

        If b_glopeningbalanceList.Count = 0 Then
            Return Nothing
        End If

        Dim model As b_GLOpeningBalance

        Dim dr As DataRow
        'Declaring Datatable.             
        Dim dt As DataTable

        'Grab all properties 
        Dim properties() As Reflection.PropertyInfo =
          b_glopeningbalanceList(0).GetType.GetProperties()

        dt = New DataTable
        'Put a column in the datatable for rows of that type; 
        'each column corresponds to *one* property of the object 
        Dim r As Integer = 0

        While r < properties.Length

            Dim prop As Reflection.PropertyInfo = properties(r)
            'Columns may need to allow the type of theyr generic type.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name,
                                              Type.GetType(
                                               prop.PropertyType.ToString.Substring(
                                                  prop.PropertyType.ToString.IndexOf("[")
                                                ).Replace("[", "").Replace("]", ""),
                                               False,
                                               True
                                             )
               ))

            Else
                dt.Columns.Add(New DataColumn(prop.Name,
                                              prop.PropertyType))
            End If
            r = r + 1
        End While
        'Put the values of the child objects into the datatable 

        r = 0
        For r = 0 To b_glopeningbalanceList.Count - 1

            model = b_glopeningbalanceList(r)
            'New data row.
            dr = dt.NewRow()


            Dim ps = 0
            Do While ps < properties.Length

                Dim prps As Reflection.PropertyInfo = properties(ps)
                'When turned into a list in the client, properties will 
                'need values even if there is nont one passed from our
                'model.

                If prps.GetValue(model, Nothing) Is Nothing Then
                    dr(prps.Name) = DBNull.Value
                Else
                    dr(prps.Name) = prps.GetValue(model, Nothing)
                End If

                ps = ps + 1

            Loop
            'Add The Row to the datatable.
            dt.Rows.Add(dr)

        Next
        dr = Nothing
        properties = Nothing
        Return dt

    End Function
#End Region


End Class

End Namespace
