#Region "Namespace"
Option Strict On
Option Explicit On

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps p_ProjectIncome objects to rows of the p_ProjectIncome table and back, using SQL text built
''' at run time through an Enterprise Library Database object. Every Insert, Update and Delete
''' overload passes its arguments to one full overload. That overload picks the connection string,
''' builds a parameterised command, and runs it either alone or inside a caller's DbTransaction. It
''' closes the connection only when no transaction was passed. Retrieve and RetrieveByKey share one
''' select path, and BuildList turns its reader into objects. ToListOfObjects and ToDataTable
''' convert between lists and DataTables by reflecting over the entity's properties, without any
''' database access.
''' </summary>
Public Class p_ProjectIncomeDalc

#Region "Insert Method's"

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome)
        ' The new identity is not needed by this caller, so a throwaway local receives it. Passing
        ' Nothing and String.Empty selects auto-committed execution on the default configured
        ' connection.
        Dim projectincomeid As Integer = 0
        Insert(p_projectincome, Nothing, String.Empty, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="connectionStringName">TSExchange</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal connectionStringName As String)
        ' Same as the single-argument overload but on the named connection; the identity written
        ' into the local is discarded when this method returns.
        Dim projectincomeid As Integer = 0
        Insert(p_projectincome, Nothing, connectionStringName, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="projectincomeid">An Int32 value</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByRef projectincomeid As Integer)
        ' The caller's variable is passed ByRef down the chain, so after the insert it holds the
        ' identity the database assigned to the new row.
        Insert(p_projectincome, Nothing, String.Empty, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="projectincomeid">An Int32 value</param>
    ''' <param name="connectionStringName">TSExchange</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal connectionStringName As String, ByRef projectincomeid As Integer)
        Insert(p_projectincome, Nothing, connectionStringName, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="projectincomeid">An Int32 value</param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction, ByRef projectincomeid As Integer)
        ' Runs inside the caller's transaction, so the row is kept only if the caller commits, and
        ' the connection is left open for that.
        Insert(p_projectincome, transaction, String.Empty, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">TSExchange</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Runs in the caller's transaction on the named connection; the generated key goes into a
        ' local and is dropped, so only the ByRef overloads hand it back.
        Dim projectincomeid As Integer = 0
        Insert(p_projectincome, transaction, connectionStringName, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction)
        Dim projectincomeid As Integer = 0
        Insert(p_projectincome, transaction, String.Empty, projectincomeid)
    End Sub

    ''' <summary>
    ''' This method inserts a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">An String value</param>
    ''' <param name="projectincomeid">An out Int32 value</param>
    Public Shared Sub Insert(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef projectincomeid As Integer)

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; any other
        ' value must name a connection string the factory can resolve, otherwise the factory call
        ' fails before any SQL is built.
        Dim genericDataAccess As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The column list and the values list must keep the same order and length, because the Nth
        ' column receives the Nth placeholder; ProjectIncomeId is absent and is filled by the
        ' database, as the scope_identity query below shows.
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("insert into p_ProjectIncome(")
        sqlQuery.Append("[LoanCaseId], [YearNo], [SalesRevenue], [CostOfSales], [GrossMargin], [OverHeadCost], [Surplus], [ReturnPercentage], [InvestmentPercentage], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on SQL Server "LoanCaseId"
        ' becomes @LoanCaseId; the same call is used again when the parameter is added, which
        ' keeps placeholder and parameter names identical.
        sqlQuery.AppendFormat("{0}", genericDataAccess.BuildParameterName("LoanCaseId"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("YearNo"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("SalesRevenue"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("CostOfSales"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("GrossMargin"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("OverHeadCost"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("Surplus"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("ReturnPercentage"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("InvestmentPercentage"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' Appending select scope_identity() to the same batch makes the command's scalar result
        ' the identity generated by this insert in the current scope, which ExecuteScalar then
        ' returns.
        sqlQuery.Append(" select scope_identity()")
        Dim genericSqlQuery As DbCommand = genericDataAccess.GetSqlStringCommand(sqlQuery.ToString())

        ' Every column gets a parameter whether or not the property has a value, so each
        ' placeholder in the values list always binds; a property that is Nothing is stored as
        ' NULL.
        If (p_projectincome.LoanCaseId IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LoanCaseId"), DbType.Int32, p_projectincome.LoanCaseId)
        Else
            ' DBNull.Value, not Nothing, is what ADO.NET sends as SQL NULL, so the else branch
            ' keeps the parameter present but empty.
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.YearNo IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("YearNo"), DbType.Int32, p_projectincome.YearNo)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("YearNo"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.SalesRevenue IsNot Nothing) Then
            ' SalesRevenue and the other amount and percentage fields are bound as DbType.Int32,
            ' the same type BuildList later reads them back with through CInt.
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("SalesRevenue"), DbType.Int32, p_projectincome.SalesRevenue)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("SalesRevenue"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.CostOfSales IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CostOfSales"), DbType.Int32, p_projectincome.CostOfSales)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CostOfSales"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.GrossMargin IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("GrossMargin"), DbType.Int32, p_projectincome.GrossMargin)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("GrossMargin"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.OverHeadCost IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("OverHeadCost"), DbType.Int32, p_projectincome.OverHeadCost)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("OverHeadCost"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.Surplus IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Surplus"), DbType.Int32, p_projectincome.Surplus)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Surplus"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.ReturnPercentage IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ReturnPercentage"), DbType.Int32, p_projectincome.ReturnPercentage)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ReturnPercentage"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.InvestmentPercentage IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("InvestmentPercentage"), DbType.Int32, p_projectincome.InvestmentPercentage)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("InvestmentPercentage"), DbType.Int32, DBNull.Value)
        End If
        ' Remarks is the only text column; an empty string is not Nothing, so it is stored as an
        ' empty string rather than NULL.
        If (p_projectincome.Remarks IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Remarks"), DbType.String, p_projectincome.Remarks)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Remarks"), DbType.String, DBNull.Value)
        End If
        If (p_projectincome.CreatedBy IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, p_projectincome.CreatedBy)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        End If
        ' DateTime.MinValue is treated the same as Nothing here, so an object whose date was never
        ' set gets NULL in the column instead of the first day of year 1.
        If (p_projectincome.CreatedOn IsNot Nothing AndAlso p_projectincome.CreatedOn.Value <> DateTime.MinValue) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, p_projectincome.CreatedOn)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        End If
        If (p_projectincome.LastModifiedBy IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, p_projectincome.LastModifiedBy)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
        End If
        If (p_projectincome.LastModifiedOn IsNot Nothing AndAlso p_projectincome.LastModifiedOn.Value <> DateTime.MinValue) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_projectincome.LastModifiedOn)
        Else
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        End If
        ' With no transaction the library runs the command on a connection it opens itself; with
        ' one, the command runs on the transaction's connection and joins that unit of work.
        Try
            If (transaction Is Nothing) Then
                ' CInt converts the scalar, which SQL Server returns as a decimal for
                ' scope_identity, into the Integer handed back through the ByRef argument.
                projectincomeid = CInt(genericDataAccess.ExecuteScalar(genericSqlQuery))
            Else
                projectincomeid = CInt(genericDataAccess.ExecuteScalar(genericSqlQuery, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for non-transactional calls; a transaction's
            ' connection must stay open until the caller commits or rolls back, or later commands
            ' in that transaction would fail.
            If (transaction Is Nothing) Then
                If (genericSqlQuery.Connection IsNot Nothing) Then
                    If (genericSqlQuery.Connection.State = ConnectionState.Open) Then
                        genericSqlQuery.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Method's"

    ''' <summary>
    ''' This method uses primary key fields to update a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome) As Integer
        ' Passing Nothing as criteria selects the primary-key path, so the row updated is the one
        ' whose ProjectIncomeId equals the object's ProjectIncomeId.
        Return Update(p_projectincome, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses primary key fields to update a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction) As Integer
        ' Key-based update inside the caller's transaction; the connection is left open afterwards
        ' for the caller to commit or roll back.
        Return Update(p_projectincome, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses primary key fields to update a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_projectincome, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method uses dynamic where clause to update a record into the p_ProjectIncome table. 
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="criteria">A dynamic where clause to update record.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal criteria As String) As Integer
        ' With criteria, the string is placed verbatim after where, so the set clause is applied
        ' to every row it matches, not just one, and the object's ProjectIncomeId is ignored.
        Return Update(p_projectincome, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses dynamic where clause to update a record into the p_ProjectIncome table. 
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="criteria">A dynamic where clause to update record. </param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_projectincome, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses dynamic where clause to update a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="criteria">A dynamic where clause to update record. </param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria-based update inside a transaction; all rows it touches are committed or rolled
        ' back together with the caller's other work.
        Return Update(p_projectincome, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' This method uses dynamic where clause to update a record into the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="criteria">A dynamic where clause to update record. </param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Update(ByVal p_projectincome As p_ProjectIncome, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim genericDataAccess As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The set clause is built only from properties that are not Nothing, so a Nothing property
        ' leaves its column unchanged. A comma goes before each entry unless the builder is still
        ' empty. Example: LoanCaseId = 5 and Remarks = "ok" with all else Nothing gives LoanCaseId
        ' = @LoanCaseId, Remarks = @Remarks.
        Dim sqlQuery As New StringBuilder
        If (p_projectincome.LoanCaseId IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LoanCaseId = {0}", genericDataAccess.BuildParameterName("LoanCaseId"))
        End If
        If (p_projectincome.YearNo IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("YearNo = {0}", genericDataAccess.BuildParameterName("YearNo"))
        End If
        If (p_projectincome.SalesRevenue IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SalesRevenue = {0}", genericDataAccess.BuildParameterName("SalesRevenue"))
        End If
        If (p_projectincome.CostOfSales IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CostOfSales = {0}", genericDataAccess.BuildParameterName("CostOfSales"))
        End If
        If (p_projectincome.GrossMargin IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("GrossMargin = {0}", genericDataAccess.BuildParameterName("GrossMargin"))
        End If
        If (p_projectincome.OverHeadCost IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OverHeadCost = {0}", genericDataAccess.BuildParameterName("OverHeadCost"))
        End If
        If (p_projectincome.Surplus IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Surplus = {0}", genericDataAccess.BuildParameterName("Surplus"))
        End If
        If (p_projectincome.ReturnPercentage IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ReturnPercentage = {0}", genericDataAccess.BuildParameterName("ReturnPercentage"))
        End If
        If (p_projectincome.InvestmentPercentage IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("InvestmentPercentage = {0}", genericDataAccess.BuildParameterName("InvestmentPercentage"))
        End If
        If (p_projectincome.Remarks IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Remarks = {0}", genericDataAccess.BuildParameterName("Remarks"))
        End If
        If (p_projectincome.CreatedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", genericDataAccess.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, this test checks only for Nothing; a DateTime.MinValue date still gets an
        ' entry and is turned into NULL when its parameter is added below.
        If (p_projectincome.CreatedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", genericDataAccess.BuildParameterName("CreatedOn"))
        End If
        If (p_projectincome.LastModifiedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
        End If
        If (p_projectincome.LastModifiedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlQuery.ToString())) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set, so the method returns 0 rows
        ' affected without creating a command or touching the database.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Empty criteria targets one row by key and adds a key placeholder; otherwise the caller's
        ' text is appended as the whole condition and no key parameter is needed.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  ProjectIncomeId = {0}", genericDataAccess.BuildParameterName("ProjectIncomeId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at index 0 only after the assignments and where clause are
        ' complete. For the earlier example this gives update p_ProjectIncome set LoanCaseId =
        ' @LoanCaseId, Remarks = @Remarks  where  ProjectIncomeId = @ProjectIncomeId.
        sqlQuery.Insert(0, "update p_ProjectIncome set ")
        Dim genericSqlQuery As DbCommand = genericDataAccess.GetSqlStringCommand(sqlQuery.ToString())
        ' Parameters are added under the same Nothing tests used for the set clause, so each
        ' placeholder gets exactly one parameter and none is left over. Integer.MinValue acts as
        ' the sentinel for setting the column to NULL, since Nothing already means leave it
        ' unchanged.
        If (p_projectincome.LoanCaseId IsNot Nothing) Then
            If (p_projectincome.LoanCaseId = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LoanCaseId"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LoanCaseId"), DbType.Int32, p_projectincome.LoanCaseId)
            End If
        End If
        If (p_projectincome.YearNo IsNot Nothing) Then
            If (p_projectincome.YearNo = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("YearNo"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("YearNo"), DbType.Int32, p_projectincome.YearNo)
            End If
        End If
        If (p_projectincome.SalesRevenue IsNot Nothing) Then
            If (p_projectincome.SalesRevenue = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("SalesRevenue"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("SalesRevenue"), DbType.Int32, p_projectincome.SalesRevenue)
            End If
        End If
        If (p_projectincome.CostOfSales IsNot Nothing) Then
            If (p_projectincome.CostOfSales = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CostOfSales"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CostOfSales"), DbType.Int32, p_projectincome.CostOfSales)
            End If
        End If
        If (p_projectincome.GrossMargin IsNot Nothing) Then
            If (p_projectincome.GrossMargin = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("GrossMargin"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("GrossMargin"), DbType.Int32, p_projectincome.GrossMargin)
            End If
        End If
        If (p_projectincome.OverHeadCost IsNot Nothing) Then
            If (p_projectincome.OverHeadCost = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("OverHeadCost"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("OverHeadCost"), DbType.Int32, p_projectincome.OverHeadCost)
            End If
        End If
        If (p_projectincome.Surplus IsNot Nothing) Then
            If (p_projectincome.Surplus = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Surplus"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Surplus"), DbType.Int32, p_projectincome.Surplus)
            End If
        End If
        If (p_projectincome.ReturnPercentage IsNot Nothing) Then
            If (p_projectincome.ReturnPercentage = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ReturnPercentage"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ReturnPercentage"), DbType.Int32, p_projectincome.ReturnPercentage)
            End If
        End If
        If (p_projectincome.InvestmentPercentage IsNot Nothing) Then
            If (p_projectincome.InvestmentPercentage = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("InvestmentPercentage"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("InvestmentPercentage"), DbType.Int32, p_projectincome.InvestmentPercentage)
            End If
        End If
        ' Remarks has no sentinel: any non-Nothing string, including an empty one, is written as
        ' given, so this method never sets Remarks to NULL.
        If (p_projectincome.Remarks IsNot Nothing) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("Remarks"), DbType.String, p_projectincome.Remarks)
        End If
        If (p_projectincome.CreatedBy IsNot Nothing) Then
            If (p_projectincome.CreatedBy = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, p_projectincome.CreatedBy)
            End If
        End If
        ' DateTime.MinValue is the NULL sentinel for the date columns, matching Integer.MinValue
        ' on the integer ones.
        If (p_projectincome.CreatedOn IsNot Nothing) Then
            If (p_projectincome.CreatedOn = DateTime.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, p_projectincome.CreatedOn)
            End If
        End If
        If (p_projectincome.LastModifiedBy IsNot Nothing) Then
            If (p_projectincome.LastModifiedBy = Integer.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, p_projectincome.LastModifiedBy)
            End If
        End If
        If (p_projectincome.LastModifiedOn IsNot Nothing) Then
            If (p_projectincome.LastModifiedOn = DateTime.MinValue) Then
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_projectincome.LastModifiedOn)
            End If
        End If
        ' Primary Key.
        If String.IsNullOrEmpty(criteria) Then
            ' On the key path the object's ProjectIncomeId is bound as Int32; if no row has that
            ' value the statement runs and affects 0 rows.
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ProjectIncomeId"), DbType.Int32, p_projectincome.ProjectIncomeId)
        End If
        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the number of rows changed, so a caller can test for 0
                ' to see that no row matched the key or criteria.
                Return genericDataAccess.ExecuteNonQuery(genericSqlQuery)
            Else
                Return genericDataAccess.ExecuteNonQuery(genericSqlQuery, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (genericSqlQuery.Connection IsNot Nothing) Then
                    If (genericSqlQuery.Connection.State = ConnectionState.Open) Then
                        genericSqlQuery.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Method's"

    ''' <summary>
    ''' This method uses primary key fields as criteria to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    Public Shared Function Delete(ByVal p_projectincome As p_ProjectIncome) As Integer
        ' Object-based Delete overloads use the object's ProjectIncomeId as the key, so the object
        ' must not be Nothing on this path because its key is read when the parameter is added.
        Return Delete(p_projectincome, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses primary key fields as criteria to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Function Delete(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction) As Integer
        Return Delete(p_projectincome, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses primary key fields as criteria to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Delete(ByVal p_projectincome As p_ProjectIncome, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_projectincome, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method uses dynamic where clause to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="criteria">A dynamic where clause to delete record. </param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' These criteria-only overloads pass no object, so criteria must be non-empty; with empty
        ' criteria the full overload would take the key path and need an object to read
        ' ProjectIncomeId from.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses dynamic where clause to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="criteria">A dynamic where clause to delete record. </param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method uses dynamic where clause to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="criteria">A dynamic where clause to delete record. </param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method uses dynamic where clause to delete a record to the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="p_projectincome">A p_ProjectIncome object</param>
    ''' <param name="criteria">A dynamic where clause to delete record.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A TSExchange value.</param>
    Public Shared Function Delete(ByVal p_projectincome As p_ProjectIncome, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim genericDataAccess As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlQuery As New StringBuilder
        ' A where clause is always appended, either the single-row key condition or the caller's
        ' criteria, so rows are removed only as that condition selects them.
        sqlQuery.AppendFormat("delete from p_ProjectIncome")
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where ProjectIncomeId =  {0}", genericDataAccess.BuildParameterName("ProjectIncomeId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        Dim genericSqlQuery As DbCommand = genericDataAccess.GetSqlStringCommand(sqlQuery.ToString())
        ' The key parameter is added under the same empty-criteria test that chose the key
        ' condition, keeping placeholder and parameter in step.
        If String.IsNullOrEmpty(criteria) Then
            genericDataAccess.AddInParameter(genericSqlQuery, genericDataAccess.BuildParameterName("ProjectIncomeId"), DbType.Int32, p_projectincome.ProjectIncomeId)
        End If
        Try
            If (transaction Is Nothing) Then
                ' Returns the count of deleted rows; 0 means nothing matched the key or criteria.
                Return genericDataAccess.ExecuteNonQuery(genericSqlQuery)
            Else
                Return genericDataAccess.ExecuteNonQuery(genericSqlQuery, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (genericSqlQuery.Connection IsNot Nothing) Then
                    If (genericSqlQuery.Connection.State = ConnectionState.Open) Then
                        genericSqlQuery.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Method's"

    ''' <summary>
    ''' This method uses a dynamic where clause to retrieve data from the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="criteria">A dynamic where clause.</param>
    ''' <param name="connectionStringName">TSExchange</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_ProjectIncome)

        Dim genericDataAccess As Database
        ' select * returns every column, and BuildList reads columns by name, so the result must
        ' contain all fifteen names it expects; any extra columns are ignored.
        Dim selectSQLQuery As String = "select * from p_ProjectIncome"

        ' Criteria text is appended after where exactly as given; Nothing or an empty string
        ' returns the whole table.
        If Not String.IsNullOrEmpty(criteria) Then
            selectSQLQuery += " where " + criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim IDataReader As DbDataReader = Nothing
        Dim p_projectincomeList As List(Of p_ProjectIncome)

        Try
            ' BuildList reads the reader to the end before Finally runs, so the list is complete
            ' before the reader is closed.
            IDataReader = DirectCast(genericDataAccess.ExecuteReader(CommandType.Text, selectSQLQuery), DbDataReader)
            p_projectincomeList = BuildList(IDataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally releases the reader whether BuildList finished or threw; the
            ' IsClosed test skips a reader that is already closed.
            If IDataReader IsNot Nothing AndAlso Not IDataReader.IsClosed Then IDataReader.Close()
        End Try
        Return p_projectincomeList
    End Function

    ''' <summary>
    ''' This method uses a dynamic where clause to retrieve data from the p_ProjectIncome table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_ProjectIncome)
        Dim p_projectincomeList As List(Of p_ProjectIncome)
        ' Empty criteria and an empty connection name mean every row from the default connection.
        p_projectincomeList = Retrieve(String.Empty, String.Empty)
        Return p_projectincomeList
    End Function

    ''' <summary>
    ''' This method uses a dynamic where clause to retrieve data from the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="criteria">A dynamic where clause.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_ProjectIncome)
        Dim p_projectincomeList As List(Of p_ProjectIncome)
        p_projectincomeList = Retrieve(criteria, String.Empty)
        Return p_projectincomeList
    End Function

    ''' <summary>
    ''' This method retrieves a record from the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="projectincomeid">a projectincomeid value.</param>
    ''' <param name="connectionStringName">TSExchange</param>
    Public Shared Function RetrieveByKey(ByVal projectincomeid As Integer, ByVal connectionStringName As String) As p_ProjectIncome
        Dim p_projectincome As p_ProjectIncome
        ' The key is formatted into criteria text; for example 42 gives select * from
        ' p_ProjectIncome where ProjectIncomeId = 42.
        Dim p_projectincomeList = Retrieve(String.Format("ProjectIncomeId = {0}", projectincomeid), connectionStringName)
        ' No match returns Nothing rather than an empty object; if several rows share the key, the
        ' first one the reader returned is used.
        If (p_projectincomeList.Count = 0) Then
            p_projectincome = Nothing
        Else
            p_projectincome = p_projectincomeList(0)
        End If
        Return p_projectincome
    End Function

    ''' <summary>
    ''' This method uses primary key fields to retrieve data from the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="projectincomeid">a projectincomeid value.</param>
    Public Shared Function RetrieveByKey(ByVal projectincomeid As Integer) As p_ProjectIncome
        Dim p_projectincome As p_ProjectIncome
        ' An empty connection name selects the default connection; callers must handle a Nothing
        ' result when no row has the key.
        p_projectincome = RetrieveByKey(projectincomeid, String.Empty)
        Return p_projectincome
    End Function

    ''' <summary>
    ''' This private method builds a collection of p_ProjectIncomeList object from the p_ProjectIncome table.
    ''' </summary>
    ''' <param name="dataReader">An IDataReader object.</param>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_ProjectIncome)
        ' Each row becomes a new object. A DBNull column leaves its property at whatever a new
        ' p_ProjectIncome starts with, so callers see NULL columns as unset properties.
        Dim p_projectincomeList As New List(Of p_ProjectIncome)()
        While dataReader.Read()
            Dim p_projectincome As New p_ProjectIncome()
            If (Not IsDBNull(dataReader("ProjectIncomeId"))) Then
                ' CInt and CDate convert the boxed column values; a value that cannot be converted
                ' throws and aborts the whole list, not just that row.
                p_projectincome.ProjectIncomeId = CInt(dataReader("ProjectIncomeId"))
            End If
            If (Not IsDBNull(dataReader("LoanCaseId"))) Then
                p_projectincome.LoanCaseId = CInt(dataReader("LoanCaseId"))
            End If
            If (Not IsDBNull(dataReader("YearNo"))) Then
                p_projectincome.YearNo = CInt(dataReader("YearNo"))
            End If
            If (Not IsDBNull(dataReader("SalesRevenue"))) Then
                p_projectincome.SalesRevenue = CInt(dataReader("SalesRevenue"))
            End If
            If (Not IsDBNull(dataReader("CostOfSales"))) Then
                p_projectincome.CostOfSales = CInt(dataReader("CostOfSales"))
            End If
            If (Not IsDBNull(dataReader("GrossMargin"))) Then
                p_projectincome.GrossMargin = CInt(dataReader("GrossMargin"))
            End If
            If (Not IsDBNull(dataReader("OverHeadCost"))) Then
                p_projectincome.OverHeadCost = CInt(dataReader("OverHeadCost"))
            End If
            If (Not IsDBNull(dataReader("Surplus"))) Then
                p_projectincome.Surplus = CInt(dataReader("Surplus"))
            End If
            If (Not IsDBNull(dataReader("ReturnPercentage"))) Then
                p_projectincome.ReturnPercentage = CInt(dataReader("ReturnPercentage"))
            End If
            If (Not IsDBNull(dataReader("InvestmentPercentage"))) Then
                p_projectincome.InvestmentPercentage = CInt(dataReader("InvestmentPercentage"))
            End If
            If (Not IsDBNull(dataReader("Remarks"))) Then
                p_projectincome.Remarks = CStr(dataReader("Remarks"))
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                p_projectincome.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                p_projectincome.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                p_projectincome.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                p_projectincome.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            p_projectincomeList.Add(p_projectincome)
        End While
        Return p_projectincomeList
    End Function

    ''' <summary>
    ''' This method to convert datatable to list .
    ''' </summary>
    ''' <param name="dt">DataTable as Input parameter</param>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_ProjectIncome)
        ' An empty table returns Nothing, not an empty list, so callers must test for Nothing
        ' before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If


        Dim p_projectincomeList As List(Of p_ProjectIncome) = New List(Of p_ProjectIncome)()
        Dim p_projectincome As p_ProjectIncome = New p_ProjectIncome()
        ' Properties are read once from a throwaway instance and reused for every row. Each
        ' property name must exist as a column in dt, since indexing a DataRow by an unknown
        ' column name throws.
        Dim properties() As System.Reflection.PropertyInfo = p_projectincome.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            p_projectincome = New p_ProjectIncome()
            For Each info As System.Reflection.PropertyInfo In properties

                ' DBNull becomes Nothing, and any other value is assigned as the boxed column
                ' value. The column's data type must therefore be assignable to the property type;
                ' for example, an Int32 column fits an Integer or Nullable Integer property.
                If dr(info.Name) Is DBNull.Value Then
                    info.SetValue(p_projectincome, Nothing, Nothing)
                Else
                    info.SetValue(p_projectincome, dr(info.Name), Nothing)
                End If
            Next

            p_projectincomeList.Add(p_projectincome)
        Next
        p_projectincome = Nothing
        properties = Nothing
        Return p_projectincomeList
    End Function

    ''' <summary>
    ''' This method to convert list to datatable .
    ''' </summary>
    ''' <param name="p_projectincomeList">List as Input parameter</param>
    Public Shared Function ToDataTable(ByVal p_projectincomeList As List(Of p_ProjectIncome)) As DataTable
        ' An empty list returns Nothing rather than an empty table, mirroring ToListOfObjects.
        If p_projectincomeList.Count = 0 Then
            Return Nothing
        End If

        ' The column layout comes from the first element's runtime type, so one column is created
        ' per property, and every later element is read with those same PropertyInfo objects.
        Dim properties() As System.Reflection.PropertyInfo = p_projectincomeList(0).[GetType]().GetProperties()

        Dim dt As DataTable = New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0

        While i < properties.Length
            Dim info As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so for a generic property type the inner
            ' type name is cut out of its string form. Example: System.Nullable`1[System.Int32],
            ' taken from [, gives [System.Int32]; removing the brackets leaves System.Int32.
            ' Type.GetType then resolves that name ignoring case and without throwing.
            If (info.PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(info.Name, System.Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If

            i += 1
        End While


        i = 0

        While i < p_projectincomeList.Count
            Dim p_projectincome As p_ProjectIncome = p_projectincomeList(i)
            ' Each object fills one new row. Nothing property values are stored as DBNull, the
            ' DataTable's marker for a missing value, and the row is added only after every column
            ' has been set.
            dr = dt.NewRow()
            For Each info As System.Reflection.PropertyInfo In properties
                If (info.GetValue(p_projectincome, Nothing) Is Nothing) Then
                    dr(info.Name) = DBNull.Value
                Else
                    dr(info.Name) = info.GetValue(p_projectincome, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
            i += 1
        End While

        dr = Nothing
        properties = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
