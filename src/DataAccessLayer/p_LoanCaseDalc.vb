#Region "Namespace Import"

Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Text
Imports System.Data.Common
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps rows of the p_LoanCase table to and from p_LoanCase objects, using Enterprise Library
''' Database objects and SQL text built at run time. Every public Insert, Update and Delete overload
''' fills in defaults and forwards to one four-argument worker. That worker resolves the database
''' from the given connection string name, or from ConfigManager.ConnectionStringName when the name
''' is empty. It runs the command either on a connection of its own or inside the caller's
''' transaction, and it closes only connections it did not receive through a transaction. Retrieve
''' and RetrieveByKey build a select statement and turn its reader into objects through BuildList.
''' ToListOfObjects and ToDataTable convert between objects and DataTables by reflection over
''' property names.
''' </summary>
Public Class p_LoanCaseDalc

#Region "Methods"

#Region "Insert Overloads"
    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase)

        ' The insert worker reports the new key through a ByRef argument, so this overload
        ' supplies a local to receive it; the generated LoanCaseId is discarded when the method
        ' returns.
        Dim LoanCaseId As Integer = 0
        ' Nothing for the transaction makes the worker run the insert on a connection of its own,
        ' and String.Empty for the name makes it fall back to ConfigManager.ConnectionStringName.
        Insert(p_loancase, _
                          Nothing, _
                          String.Empty, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, connectionStringName As String)

        ' Same local key holder as the parameterless overload; only the connection string name
        ' differs, and it decides which configured database the worker creates.
        Dim LoanCaseId As Integer = 0
        Insert(p_loancase, _
                          Nothing, _
                          connectionStringName, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="LoanCaseId">Out parameter of Identity/AutoIncrement Key of the table: LoanCaseId</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, ByRef LoanCaseId As Integer)

        ' The caller's variable is passed straight on, so after a successful call it holds the
        ' identity value that the worker reads back with scope_identity().
        Insert(p_loancase, _
                         Nothing, _
                         String.Empty, _
                         LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    ''' <param name="LoanCaseId">Out parameter of Identity/AutoIncrement Key of the table: LoanCaseId</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, connectionStringName As String, ByRef LoanCaseId As Integer)

        ' The worker assigns LoanCaseId only when the insert succeeds; if an exception is thrown,
        ' the caller's variable keeps whatever value it had before the call.
        Insert(p_loancase, _
                          Nothing, _
                          connectionStringName, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="LoanCaseId">Out parameter of Identity/AutoIncrement Key of the table: LoanCaseId</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, transaction As DbTransaction, ByRef LoanCaseId As Integer)

        ' With a transaction the insert runs on the transaction's connection and that connection
        ' is left open, so the commit or rollback stays with the caller.
        Insert(p_loancase, _
                          transaction, _
                          String.Empty, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, transaction As DbTransaction, connectionStringName As String)

        Dim LoanCaseId As Integer = 0
        ' The connection string name still selects the Database object that builds parameter names
        ' and runs the command, while execution happens inside the given transaction.
        Insert(p_loancase, _
                          transaction, _
                          connectionStringName, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, transaction As DbTransaction)

        Dim LoanCaseId As Integer = 0
        ' Transaction plus default connection name, with the generated key discarded through the
        ' local above.
        Insert(p_loancase, _
                          transaction, _
                          String.Empty, _
                          LoanCaseId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    ''' <param name="LoanCaseId">Out parameter of Identity/AutoIncrement Key of the table: LoanCaseId</param>
    Public Shared Sub Insert(p_loancase As p_LoanCase, transaction As DbTransaction, connectionStringName As String, ByRef LoanCaseId As Integer)

        ' An empty or Nothing name falls back to the configured default name; any other value is
        ' looked up by DatabaseFactory among the configured connection strings.
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        ' Holds each column's value in turn before it is bound; it is reassigned for every column,
        ' so each If block below must set it on both branches or the previous column's value would
        ' be bound.
        Dim params As Object

        Dim sqlQuery As New StringBuilder

        sqlQuery.Append("insert into p_LoanCase(")

        ' The VALUES list is positional, so the order of this column list must match the order of
        ' the placeholders appended below; LoanCaseId is left out because the database generates
        ' it and it is read back through scope_identity().
        sqlQuery.Append("[SchemePurposeId], [ApplicantId], [OrgElementId], [LoanCaseNo], [ApplicationDate], [LoanAmount], [Tenor], [InterestRate], [GracePeriod], [Securities], [ScheduleId], [Remarks], [Status], [CapitalInvestment], [OperatingCapital], [OwnerContribution], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' Placeholders come from BuildParameterName so their prefix suits the provider; for a SQL
        ' Server database, as scope_identity() implies, SchemePurposeId becomes @SchemePurposeId.
        ' The same call is repeated when binding, so the names in the text and in the parameter
        ' collection agree.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("SchemePurposeId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ApplicantId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanCaseNo"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ApplicationDate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LoanAmount"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Tenor"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("GracePeriod"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Securities"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ScheduleId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CapitalInvestment"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OperatingCapital"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OwnerContribution"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")

        ' Appended to the same batch so that ExecuteScalar returns scope_identity(), the identity
        ' created by this insert in the current scope, and not a value produced by a trigger or by
        ' another session.
        sqlQuery.Append(" select scope_identity()")


        ' The command is created from the finished text before any parameter is added; every
        ' placeholder in that text needs a parameter of the same name added below.
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' For each column, Nothing on the object becomes DBNull.Value so the column is stored as
        ' NULL. Unlike Update, Insert does not turn integer or decimal MinValue into NULL; those
        ' values are written as they are.
        If p_loancase.SchemePurposeId Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.SchemePurposeId

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("SchemePurposeId"), DbType.Int32, params)

        If p_loancase.ApplicantId Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.ApplicantId

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, params)

        If p_loancase.OrgElementId Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.OrgElementId

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, params)

        If p_loancase.LoanCaseNo Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.LoanCaseNo

        End If
        ' Strings have no sentinel value here: only Nothing gives NULL, and an empty string is
        ' stored as an empty string.
        db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCaseNo"), DbType.String, params)

        ' For dates, DateTime.MinValue counts the same as Nothing and is stored as NULL, so a
        ' default-initialised date never reaches the column. OrElse keeps .Value from being read
        ' when the date is Nothing.
        If p_loancase.ApplicationDate Is Nothing OrElse p_loancase.ApplicationDate.Value = DateTime.MinValue Then
            params = DBNull.Value
        Else
            params = p_loancase.ApplicationDate

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, params)

        If p_loancase.LoanAmount Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.LoanAmount

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAmount"), DbType.Decimal, params)

        If p_loancase.Tenor Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.Tenor

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Tenor"), DbType.Int32, params)

        If p_loancase.InterestRate Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.InterestRate

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Int32, params)

        If p_loancase.GracePeriod Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.GracePeriod

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("GracePeriod"), DbType.Int32, params)

        If p_loancase.Securities Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.Securities

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Securities"), DbType.String, params)

        If p_loancase.ScheduleId Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.ScheduleId

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ScheduleId"), DbType.Int32, params)

        If p_loancase.Remarks Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.Remarks

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, params)

        If p_loancase.Status Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.Status

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, params)

        If p_loancase.CapitalInvestment Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.CapitalInvestment

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CapitalInvestment"), DbType.Decimal, params)

        If p_loancase.OperatingCapital Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.OperatingCapital

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OperatingCapital"), DbType.Decimal, params)

        If p_loancase.OwnerContribution Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.OwnerContribution

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OwnerContribution"), DbType.Decimal, params)

        If p_loancase.CreatedBy Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.CreatedBy

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, params)

        ' The audit dates follow the same MinValue-to-NULL rule as ApplicationDate, and their
        ' values come only from the caller; nothing in this method stamps the current time or
        ' user.
        If p_loancase.CreatedOn Is Nothing OrElse p_loancase.CreatedOn.Value = DateTime.MinValue Then
            params = DBNull.Value
        Else
            params = p_loancase.CreatedOn

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)

        If p_loancase.LastModifiedBy Is Nothing Then
            params = DBNull.Value
        Else
            params = p_loancase.LastModifiedBy

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)

        If p_loancase.LastModifiedOn Is Nothing OrElse p_loancase.LastModifiedOn.Value = DateTime.MinValue Then
            params = DBNull.Value
        Else
            params = p_loancase.LastModifiedOn

        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)
        ' The Finally block runs whether ExecuteScalar succeeds or throws, so the connection
        ' cleanup below happens on both paths.
        Try
            If transaction Is Nothing Then
                ' Without a transaction, the Database call supplies the connection itself.
                ' scope_identity() returns a numeric value, which CType converts to Integer; a key
                ' beyond the Int32 range would make this conversion throw OverflowException.
                LoanCaseId = CType(db.ExecuteScalar(sqlCommand), Integer)
            Else
                ' Inside a transaction, the command joins the caller's connection and transaction,
                ' so this insert becomes part of whatever the caller later commits or rolls back.
                LoanCaseId = CType(db.ExecuteScalar(sqlCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup of Command object, Connection etc.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                ' Closes only a connection this method obtained for itself. A connection reached
                ' through a transaction belongs to the caller and must stay open for further work
                ' and the commit.
                sqlCommand.Connection.Close()
            End If
        End Try

    End Sub
#End Region


#Region "Update Overloads"
    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    Public Shared Function Update(p_loancase As p_LoanCase) As Integer
        ' No criteria means the worker keys the update on p_loancase.LoanCaseId; Nothing for the
        ' transaction runs it on a connection of its own against the default database.
        Return Update(p_loancase, _
                                 Nothing, _
                                 Nothing, _
                                 String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(p_loancase As p_LoanCase, transaction As DbTransaction) As Integer
        ' Same key-based update as the single-argument form, but run inside the caller's
        ' transaction.
        Return Update(p_loancase, _
                                 Nothing, _
                                 transaction, _
                                 String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Function Update(p_loancase As p_LoanCase, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Criteria is Nothing, so the WHERE clause is still built from LoanCaseId, and the named
        ' database is used inside the caller's transaction.
        Return Update(p_loancase, _
                                Nothing, _
                                transaction, _
            connectionStringName)
    End Function

    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">Any valid p_LoanCase object.</param>
    ''' <param name="criteria">Criteria to update. e.g. "Where Id = 1"</param>
    Public Shared Function Update(p_loancase As p_LoanCase, criteria As String) As Integer
        ' With criteria, the object's LoanCaseId is ignored, and every row matching the condition
        ' receives the same SET values taken from the object.
        Return Update(p_loancase, _
                                criteria, _
                                Nothing, _
                                String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">Any valid p_LoanCase object.</param>
    ''' <param name="criteria">Criteria to update. e.g. "Where Id = 1"</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Function Update(p_loancase As p_LoanCase, criteria As String, connectionStringName As String) As Integer
        ' Criteria-based update against a named database, run outside any transaction.
        Return Update(p_loancase, _
                                criteria, _
                                Nothing, _
            connectionStringName)
    End Function


    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">Any valid p_LoanCase object.</param>
    ''' <param name="criteria">Criteria to update. e.g. "Where Id = 1"</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(p_loancase As p_LoanCase, criteria As String, transaction As DbTransaction) As Integer
        ' Criteria-based update inside the caller's transaction, using the default database.
        Return Update(p_loancase, _
                                criteria, _
                                transaction, _
                                String.Empty)
    End Function

    ''' <summary>
    ''' Updates a record in the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">Any valid p_LoanCase object.</param>
    ''' <param name="criteria">Criteria to update. e.g. "Where Id = 1"</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Function Update(p_loancase As p_LoanCase, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Builds a partial update. Only properties that are not Nothing appear in the SET list, so
        ' an unset property leaves its column unchanged, and the MinValue markers bound further
        ' down write NULL.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        ' The SET list is built first, without the update prefix, because whether the builder is
        ' still empty decides if a comma is needed.
        Dim sqlQuery As New StringBuilder

        If p_loancase.SchemePurposeId IsNot Nothing Then
            ' A comma goes before every assignment except the first. With only Tenor and Status
            ' set, for example, the text becomes "Tenor = @Tenor, Status = @Status" (names shown
            ' with the SQL Server @ prefix).
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("SchemePurposeId = {0}", db.BuildParameterName("SchemePurposeId"))
        End If
        If p_loancase.ApplicantId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ApplicantId = {0}", db.BuildParameterName("ApplicantId"))
        End If
        If p_loancase.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If p_loancase.LoanCaseNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LoanCaseNo = {0}", db.BuildParameterName("LoanCaseNo"))
        End If
        ' ApplicationDate is included whenever it is not Nothing, even when it equals
        ' DateTime.MinValue; that value is bound as NULL further down, which is how a caller
        ' clears the column.
        If p_loancase.ApplicationDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ApplicationDate = {0}", db.BuildParameterName("ApplicationDate"))
        End If
        If p_loancase.LoanAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LoanAmount = {0}", db.BuildParameterName("LoanAmount"))
        End If
        If p_loancase.Tenor IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Tenor = {0}", db.BuildParameterName("Tenor"))
        End If
        If p_loancase.InterestRate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
        End If
        If p_loancase.GracePeriod IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("GracePeriod = {0}", db.BuildParameterName("GracePeriod"))
        End If
        If p_loancase.Securities IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Securities = {0}", db.BuildParameterName("Securities"))
        End If
        If p_loancase.ScheduleId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ScheduleId = {0}", db.BuildParameterName("ScheduleId"))
        End If
        If p_loancase.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If p_loancase.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        If p_loancase.CapitalInvestment IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CapitalInvestment = {0}", db.BuildParameterName("CapitalInvestment"))
        End If
        If p_loancase.OperatingCapital IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OperatingCapital = {0}", db.BuildParameterName("OperatingCapital"))
        End If
        If p_loancase.OwnerContribution IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OwnerContribution = {0}", db.BuildParameterName("OwnerContribution"))
        End If
        If p_loancase.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If p_loancase.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If p_loancase.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If p_loancase.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no property set there is nothing to assign, so the method returns 0 rows affected
        ' without creating or running a command.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' build the WHERE part of query
        If String.IsNullOrEmpty(criteria) Then
            ' Key-based form: the condition compares LoanCaseId with a parameter that is bound at
            ' the end from p_loancase.LoanCaseId.
            sqlQuery.AppendFormat("  where  LoanCaseId = {0}", db.BuildParameterName("LoanCaseId"))
        Else
            ' The criteria text is appended unchanged after " where ", so it must hold only the
            ' condition, for example "Status = 3", with any values already written as SQL
            ' literals.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added only once the SET list and WHERE clause are complete, which keeps
        ' the comma test above working. Example result: "update p_LoanCase set Status = @Status
        ' where  LoanCaseId = @LoanCaseId".
        sqlQuery.Insert(0, "update p_LoanCase set ")

        ' Parameters are bound under the same IsNot Nothing tests used to build the SET list, so
        ' each placeholder gets exactly one parameter; changing a test in one list without the
        ' other leaves a placeholder unbound or adds an unused parameter.
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If p_loancase.SchemePurposeId IsNot Nothing Then
            ' Int32.MinValue is the "set to NULL" marker. The column is in the SET list because
            ' the value is not Nothing, and DBNull.Value is bound in place of the number; for
            ' instance, Tenor = Int32.MinValue writes NULL to Tenor.
            If p_loancase.SchemePurposeId = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("SchemePurposeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("SchemePurposeId"), DbType.Int32, p_loancase.SchemePurposeId)
            End If
        End If
        If p_loancase.ApplicantId IsNot Nothing Then
            If p_loancase.ApplicantId = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicantId"), DbType.Int32, p_loancase.ApplicantId)
            End If
        End If
        If p_loancase.OrgElementId IsNot Nothing Then
            If p_loancase.OrgElementId = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, p_loancase.OrgElementId)
            End If
        End If
        ' String columns have no NULL marker in Update: Nothing leaves the column unchanged, and
        ' any other value, including an empty string, is written as given.
        If p_loancase.LoanCaseNo IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCaseNo"), DbType.String, p_loancase.LoanCaseNo)
        End If
        If p_loancase.ApplicationDate IsNot Nothing Then
            ' DateTime.MinValue is the NULL marker for date columns, which matches how Insert
            ' treats it.
            If p_loancase.ApplicationDate = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicationDate"), DbType.DateTime, p_loancase.ApplicationDate)
            End If
        End If
        If p_loancase.LoanAmount IsNot Nothing Then
            ' Decimal.MinValue is the NULL marker for decimal columns; any other decimal,
            ' including zero, is written as given.
            If p_loancase.LoanAmount = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LoanAmount"), DbType.Decimal, p_loancase.LoanAmount)
            End If
        End If
        If p_loancase.Tenor IsNot Nothing Then
            If p_loancase.Tenor = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Tenor"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("Tenor"), DbType.Int32, p_loancase.Tenor)
            End If
        End If
        If p_loancase.InterestRate IsNot Nothing Then
            If p_loancase.InterestRate = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Int32, p_loancase.InterestRate)
            End If
        End If
        If p_loancase.GracePeriod IsNot Nothing Then
            If p_loancase.GracePeriod = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("GracePeriod"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("GracePeriod"), DbType.Int32, p_loancase.GracePeriod)
            End If
        End If
        If p_loancase.Securities IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Securities"), DbType.String, p_loancase.Securities)
        End If
        If p_loancase.ScheduleId IsNot Nothing Then
            If p_loancase.ScheduleId = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ScheduleId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("ScheduleId"), DbType.Int32, p_loancase.ScheduleId)
            End If
        End If
        If p_loancase.Remarks IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancase.Remarks)
        End If
        If p_loancase.Status IsNot Nothing Then
            If p_loancase.Status = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, p_loancase.Status)
            End If
        End If
        If p_loancase.CapitalInvestment IsNot Nothing Then
            If p_loancase.CapitalInvestment = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CapitalInvestment"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CapitalInvestment"), DbType.Decimal, p_loancase.CapitalInvestment)
            End If
        End If
        If p_loancase.OperatingCapital IsNot Nothing Then
            If p_loancase.OperatingCapital = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("OperatingCapital"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("OperatingCapital"), DbType.Decimal, p_loancase.OperatingCapital)
            End If
        End If
        If p_loancase.OwnerContribution IsNot Nothing Then
            If p_loancase.OwnerContribution = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("OwnerContribution"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("OwnerContribution"), DbType.Decimal, p_loancase.OwnerContribution)
            End If
        End If
        If p_loancase.CreatedBy IsNot Nothing Then
            If p_loancase.CreatedBy = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancase.CreatedBy)
            End If
        End If
        ' CreatedOn is handled like any other column, so an update rewrites it whenever the caller
        ' leaves it set on the object.
        If p_loancase.CreatedOn IsNot Nothing Then
            If p_loancase.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancase.CreatedOn)
            End If
        End If
        If p_loancase.LastModifiedBy IsNot Nothing Then
            If p_loancase.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancase.LastModifiedBy)
            End If
        End If
        If p_loancase.LastModifiedOn IsNot Nothing Then
            If p_loancase.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancase.LastModifiedOn)
            End If
        End If

        ' Only the key-based form has a LoanCaseId placeholder, so only that form binds the key;
        ' with criteria, the object's LoanCaseId is never read.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loancase.LoanCaseId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows affected, which every public overload
                ' passes back; 0 means no row matched the key or criteria.
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup of Command object, Connection etc.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                ' As in Insert, only a connection not tied to the caller's transaction is closed
                ' here.
                sqlCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region "Delete Overloads"
    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    Public Shared Function Delete(p_loancase As p_LoanCase) As Integer
        ' Deletes the row whose LoanCaseId matches the object's key, on a connection of its own
        ' against the default database.
        Return Delete(p_loancase, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    Public Shared Function Delete(p_loancase As p_LoanCase, transaction As DbTransaction) As Integer
        ' Key-based delete inside the caller's transaction.
        Return Delete(p_loancase, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">p_LoanCase object.</param>
    Public Shared Function Delete(p_loancase As p_LoanCase, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Key-based delete in the caller's transaction, with the Database object resolved from the
        ' given name.
        Return Delete(p_loancase, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="criteria">Criteria to delete. e.g. "Where Id = 1"</param>
    Public Shared Function Delete(criteria As String) As Integer
        ' Passes Nothing for the object, so this overload depends on criteria being non-empty; the
        ' criteria text alone selects the rows, and it may match many of them.
        Return Delete(Nothing, _
                                criteria, _
                                Nothing, _
                                String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="criteria">Criteria to delete. e.g. "Where Id = 1"</param>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        ' Criteria-based delete against a named database, outside any transaction.
        Return Delete(Nothing, _
                                criteria, _
                                Nothing, _
                                connectionStringName)
    End Function

    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="criteria">Criteria to delete. e.g. "Where Id = 1"</param>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        ' Criteria-based delete inside the caller's transaction.
        Return Delete(Nothing, _
                                criteria, _
                                transaction, _
                                String.Empty)
    End Function

    ''' <summary>
    ''' This method delete a record from the p_LoanCase table.
    ''' </summary>
    ''' <param name="p_loancase">A valid p_LoanCase object.</param>
    ''' <param name="criteria">Criteria to delete. e.g. "Where Id = 1"</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    Public Shared Function Delete(p_loancase As p_LoanCase, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Has two forms. With empty criteria, the row is chosen by the object's LoanCaseId, so the
        ' object must not be Nothing because its key is read. Otherwise the criteria text alone
        ' selects the rows and the object is never touched.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim sqlQuery As New StringBuilder

        sqlQuery.AppendFormat("delete from p_LoanCase")
        If String.IsNullOrEmpty(criteria) Then
            ' Example: LoanCaseId 12 gives "delete from p_LoanCase where LoanCaseId =
            ' @LoanCaseId", with 12 bound to that parameter.
            sqlQuery.AppendFormat(" where LoanCaseId =  {0}", db.BuildParameterName("LoanCaseId"))
        Else
            ' The criteria text is appended unchanged after " where ", so it holds only the
            ' condition.
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' This uses the same test that built the text, so the key parameter exists exactly when
        ' its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("LoanCaseId"), DbType.Int32, p_loancase.LoanCaseId)
        End If
        Try
            If transaction Is Nothing Then
                ' Returns the number of rows deleted; 0 when nothing matched.
                Return db.ExecuteNonQuery(sqlCommand)
            Else
                Return db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup of Command object, Connection etc.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                ' Closes only a connection that did not come with a caller's transaction.
                sqlCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region


#Region "Select Methods"

    ''' <summary>
    ''' Retrieves records from the p_LoanCase table.
    ''' </summary>
    ''' <param name="criteria">Criteria to Select. e.g. "Id = 1"</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    ''' <returns>List of p_LoanCase objects</returns>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_LoanCase)
        ' Selects every column, which BuildList then reads by name; the table must therefore
        ' provide every column name that BuildList asks for.
        Dim sqlQuery As String = "select * from p_LoanCase"

        If Not String.IsNullOrEmpty(criteria) Then
            ' The criteria is concatenated into the statement text after " where " with no
            ' parameters, so values in it must already be SQL literals; RetrieveByKey, for
            ' example, passes "LoanCaseId = 42".
            sqlQuery += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' ExecuteReader is given the finished text directly as a CommandType.Text command,
            ' with no parameter collection.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            ' The whole result is read into a list before the Finally block closes the reader, so
            ' callers get objects that no longer depend on the open reader.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing test covers a failure before ExecuteReader returned, and the IsClosed
            ' test avoids closing the reader a second time.
            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves all records from the p_LoanCase table.
    ''' </summary>
    ''' <returns>List of p_LoanCase objects</returns>
    Public Shared Function Retrieve() As List(Of p_LoanCase)
        ' Empty criteria gives an unfiltered select of every row, and an empty name uses the
        ' default database.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves records from the p_LoanCase table.
    ''' </summary>
    ''' <param name="criteria">Criteria to Select. e.g. "Id = 1"</param>
    ''' <returns>List of p_LoanCase objects</returns>
    Public Shared Function Retrieve(criteria As String) As List(Of p_LoanCase)
        ' Filtered select against the default database; criteria is the bare condition, without a
        ' where keyword.
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a record from the p_LoanCase table by its primary key
    ''' </summary>
    ''' <param name="loancaseid">PrimaryKey: LoanCaseId.</param>
    ''' <param name="connectionStringName">Connection string name as in config file.</param>
    ''' <returns>p_LoanCase object</returns>
    Public Shared Function RetrieveByKey(loancaseid As Integer, connectionStringName As String) As p_LoanCase

        ' The Integer key is formatted into the condition, so 42 becomes "LoanCaseId = 42" and is
        ' passed on as criteria.
        Dim results = Retrieve(String.Format("LoanCaseId = {0}", loancaseid), connectionStringName)
        ' No match returns Nothing rather than an empty object, and when rows are found only the
        ' first one is returned.
        If results.Count = 0 Then
            Return Nothing
        End If

        Return results(0)
    End Function

    ''' <summary>
    ''' Retrieves a record from the p_LoanCase table by its primary key
    ''' </summary>
    ''' <param name="loancaseid">PrimaryKey: LoanCaseId</param>
    ''' <returns>p_LoanCase object</returns>
    Public Shared Function RetrieveByKey(loancaseid As Integer) As p_LoanCase
        ' Key lookup against the default database.
        Return RetrieveByKey(loancaseid, String.Empty)
    End Function


    ''' <summary>
    ''' Walks the reader forward once and creates one object per row. A column holding DBNull leaves
    ''' the property as New p_LoanCase() left it; every other value is cast to the property's type.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_LoanCase)
        Dim results As List(Of p_LoanCase) = New List(Of p_LoanCase)()

        While dataReader.Read()
            Dim p_loancase As p_LoanCase = New p_LoanCase()

            ' Indexing by column name throws when the result has no such column, so the names read
            ' here must stay in step with the table's columns.
            If IsDBNull(dataReader("LoanCaseId")) = False Then
                p_loancase.LoanCaseId = CType(dataReader("LoanCaseId"), Integer)
            End If

            If IsDBNull(dataReader("SchemePurposeId")) = False Then
                p_loancase.SchemePurposeId = CType(dataReader("SchemePurposeId"), Integer)
            End If

            If IsDBNull(dataReader("ApplicantId")) = False Then
                p_loancase.ApplicantId = CType(dataReader("ApplicantId"), Integer)
            End If

            If IsDBNull(dataReader("OrgElementId")) = False Then
                p_loancase.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If

            If IsDBNull(dataReader("LoanCaseNo")) = False Then
                ' Text columns go through ToString instead of CType, so any non-null value becomes
                ' a string.
                p_loancase.LoanCaseNo = dataReader("LoanCaseNo").ToString()
            End If

            If IsDBNull(dataReader("ApplicationDate")) = False Then
                ' Dates come back as DateTime; a NULL date is skipped, so the property keeps the
                ' value it had after construction.
                p_loancase.ApplicationDate = CType(dataReader("ApplicationDate"), DateTime)
            End If

            If IsDBNull(dataReader("LoanAmount")) = False Then
                p_loancase.LoanAmount = CType(dataReader("LoanAmount"), Decimal)
            End If

            If IsDBNull(dataReader("Tenor")) = False Then
                p_loancase.Tenor = CType(dataReader("Tenor"), Integer)
            End If

            If IsDBNull(dataReader("InterestRate")) = False Then
                p_loancase.InterestRate = CType(dataReader("InterestRate"), Integer)
            End If

            If IsDBNull(dataReader("GracePeriod")) = False Then
                p_loancase.GracePeriod = CType(dataReader("GracePeriod"), Integer)
            End If

            If IsDBNull(dataReader("Securities")) = False Then
                p_loancase.Securities = dataReader("Securities").ToString()
            End If

            If IsDBNull(dataReader("ScheduleId")) = False Then
                p_loancase.ScheduleId = CType(dataReader("ScheduleId"), Integer)
            End If

            If IsDBNull(dataReader("Remarks")) = False Then
                p_loancase.Remarks = dataReader("Remarks").ToString()
            End If

            If IsDBNull(dataReader("Status")) = False Then
                p_loancase.Status = CType(dataReader("Status"), Integer)
            End If

            If IsDBNull(dataReader("CapitalInvestment")) = False Then
                p_loancase.CapitalInvestment = CType(dataReader("CapitalInvestment"), Decimal)
            End If

            If IsDBNull(dataReader("OperatingCapital")) = False Then
                p_loancase.OperatingCapital = CType(dataReader("OperatingCapital"), Decimal)
            End If

            If IsDBNull(dataReader("OwnerContribution")) = False Then
                p_loancase.OwnerContribution = CType(dataReader("OwnerContribution"), Decimal)
            End If

            If IsDBNull(dataReader("CreatedBy")) = False Then
                p_loancase.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If IsDBNull(dataReader("CreatedOn")) = False Then
                p_loancase.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If IsDBNull(dataReader("LastModifiedBy")) = False Then
                p_loancase.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If

            If IsDBNull(dataReader("LastModifiedOn")) = False Then
                p_loancase.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If


            ' Each object is added only after all its columns are read, so the list holds one
            ' fully filled object per row, in the order the reader returned them.
            results.Add(p_loancase)
        End While

        Return results
    End Function

    ''' <summary>
    ''' Maps each DataTable row to a new p_LoanCase by matching every public property name to a
    ''' column of the same name and copying that cell's value.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_LoanCase)
        ' An empty table gives Nothing, not an empty list, so callers must test for Nothing before
        ' iterating.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim mapped As List(Of p_LoanCase) = New List(Of p_LoanCase)()
        Dim obj As p_LoanCase = New p_LoanCase()
        ' The property list is fetched once from a template object and reused for every row; that
        ' template is replaced per row and never added to the result.
        Dim propInfos() As System.Reflection.PropertyInfo = obj.GetType().GetProperties()

        Dim dr As DataRow

        Dim i As Integer = 0
        While i < dt.Rows.Count
            dr = dt.Rows(i)
            obj = New p_LoanCase()

            For Each pInfo As System.Reflection.PropertyInfo In propInfos

                ' Every property needs a column with exactly its name, because the DataRow indexer
                ' throws for a missing column; a DBNull cell becomes Nothing on the property.
                If dr(pInfo.Name) Is DBNull.Value Then
                    pInfo.SetValue(obj, Nothing, Nothing)
                Else
                    ' The cell value is assigned without conversion, so the column type must fit
                    ' the property, for example an Int32 column for a Nullable(Of Integer)
                    ' property; a type that does not fit makes SetValue throw.
                    pInfo.SetValue(obj, dr(pInfo.Name), Nothing)
                End If
            Next
            mapped.Add(obj)
            i += 1
        End While
        obj = Nothing
        propInfos = Nothing
        Return mapped
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' object, the reverse of ToListOfObjects.
    ''' </summary>
    Public Shared Function ToDataTable(p_loancaseList As List(Of p_LoanCase)) As DataTable
        ' An empty list returns Nothing; a list that is itself Nothing throws
        ' NullReferenceException on Count before this test is reached.
        If p_loancaseList.Count = 0 Then
            Return Nothing
        End If

        ' Properties are taken from the first item's runtime type and applied to every item in the
        ' list.
        Dim propInfos() As System.Reflection.PropertyInfo = p_loancaseList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable()
        Dim row As DataRow

        For i As Integer = 0 To propInfos.Length - 1
            Dim p As System.Reflection.PropertyInfo = propInfos(i)

            If p.PropertyType.IsGenericType Then
                ' DataColumn does not accept Nullable types, so the type argument is parsed out of
                ' the type name. Example: "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]", then the brackets are removed to give "System.Int32", which
                ' Type.GetType resolves without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
            Else

                ' Non-generic types such as String are used as the column type directly.
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If
        Next

        Dim obj As p_LoanCase
        For i As Integer = 0 To p_loancaseList.Count - 1
            obj = p_loancaseList(i)
            ' One row per object, each column filled from the property of the same name.
            row = dt.NewRow()

            For index As Integer = 0 To propInfos.Length - 1
                Dim pInfo As System.Reflection.PropertyInfo = propInfos(index)

                ' Nothing, including an empty Nullable, is written as DBNull.Value, the value
                ' DataRow cells use for a missing value; for the non-null case GetValue is called
                ' a second time to fetch the value to store.
                If pInfo.GetValue(obj, Nothing) Is Nothing Then
                    row(pInfo.Name) = DBNull.Value
                Else
                    row(pInfo.Name) = pInfo.GetValue(obj, Nothing)
                End If

            Next
            ' NewRow only gives the row the table's schema; the row becomes part of the table when
            ' it is added here.
            dt.Rows.Add(row)
        Next

        row = Nothing
        propInfos = Nothing
        Return dt
    End Function
#End Region

#End Region

End Class
End Namespace
