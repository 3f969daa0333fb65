Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Holds only Shared methods that map x_DailyDepositProduct objects to and from the
''' x_DailyDepositProduct table. Each public overload family (Insert, Update, Delete, Retrieve)
''' forwards to one full overload that resolves the database, builds parameterized SQL text and runs
''' it, either on its own connection or inside a caller's DbTransaction. Treat an unset Nullable
''' property as "no value": NULL on insert, "leave untouched" on update.
''' </summary>
Public Class x_DailyDepositProductDalc

#Region "Insert Methods"
    
    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct)
        ' The id produced by the insert is written into this local and then dropped, so callers of
        ' this overload cannot learn the new key.
        Dim DailyDepositProductId As Integer = 0
        ' Nothing for the transaction and an empty connection name make the full overload use the
        ' configured default connection and its own connection.
        Insert(x_dailydepositproduct, Nothing, String.Empty, DailyDepositProductId)
    End Sub
    
    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="connectionStringName"> name of the connection as specified in the application configuration file. </param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, connectionStringName As String)
        Dim DailyDepositProductId As Integer = 0
        Insert(x_dailydepositproduct, Nothing, connectionStringName, DailyDepositProductId)
    End Sub
    
    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="DailyDepositProductId">value of DailyDepositProductId after insert.</param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, ByRef DailyDepositProductId As Integer)
        ' The caller's variable is passed on ByRef, so it receives the identity value read back
        ' after the insert.
        Insert(x_dailydepositproduct, Nothing, String.Empty, DailyDepositProductId)
    End Sub
    
    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="connectionStringName"> name of the connection as specified in the application configuration file. </param>
    ''' <param name="DailyDepositProductId">value of DailyDepositProductId after insert.</param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, connectionStringName As String, ByRef DailyDepositProductId As Integer)
        Insert(x_dailydepositproduct, Nothing, connectionStringName, DailyDepositProductId)
    End Sub
  
    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="DailyDepositProductId">value of DailyDepositProductId after insert.</param>
    ''' <param name="transaction"> A valid transaction object.</param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction, ByRef DailyDepositProductId As Integer)
        ' The statement joins the caller's transaction, so it commits or rolls back with the
        ' caller's other work.
        Insert(x_dailydepositproduct, transaction, String.Empty, DailyDepositProductId)
    End Sub

    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <param name="connectionStringName"> name of the connection as specified in the application configuration file. </param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction, connectionStringName As String)
        Dim DailyDepositProductId As Integer = 0
        ' Forwards an explicit connection name together with the transaction, so the named
        ' database should be the one the transaction was opened on.
        Insert(x_dailydepositproduct, transaction, connectionStringName, DailyDepositProductId)
    End Sub

    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="transaction"> A valid transaction object. </param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction)
        Dim DailyDepositProductId As Integer = 0
        Insert(x_dailydepositproduct, transaction, String.Empty, DailyDepositProductId)
    End Sub

    '''<summary>
    ''' Inserts a x_DailyDepositProduct object into the database.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to insert. </param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <param name="connectionStringName"> name of the connection as specified in the application configuration file. </param>
    ''' <param name="DailyDepositProductId">value of DailyDepositProductId after insert.</param>
    Public Shared Sub Insert(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction, connectionStringName As String, ByRef DailyDepositProductId As Integer)
        ' Full insert: the other Insert overloads all end here, and DailyDepositProductId is set
        ' from the identity value the database returns, not from the object.
        Dim db As Database
        ' Both Nothing and "" count as "not given" here, and the name then comes from
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim parameterValue As Object

        ' The column list and the values list must stay in the same order, because values are
        ' matched to columns by position in the insert statement.
        Dim sqlCommand As StringBuilder = New StringBuilder
        sqlCommand.Append("insert into x_DailyDepositProduct(")
        ' DailyDepositProductId is not in the column list, so any value on the object is ignored
        ' and the database supplies the key.
        sqlCommand.Append("[AgentId], [AgentClientId], [InterestRate], [ProductAmount], [InterestAmount], [doPost], [isPosted], [MinimumInterestAmount], [FromDate], [ToDate], [EnteredBy], [Remarks], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "AgentId"
        ' becomes "@AgentId"). The same call is repeated when adding each parameter below, so the
        ' text and the parameter names always match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AgentId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AgentClientId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProductAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("doPost"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("isPosted"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MinimumInterestAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' Running scope_identity() in the same batch returns the identity created by this insert's
        ' scope, which ExecuteScalar below reads as the batch's single result.
        sqlCommand.Append(" select scope_identity()")

        ' Only the SQL text is fixed here; the parameters added below are bound to it by name, so
        ' every placeholder above needs exactly one AddInParameter call.
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())


        ' An unset Nullable property becomes DBNull, so the column is stored as NULL instead of
        ' being skipped. Insert always sends all seventeen columns.
        If x_dailydepositproduct.AgentId.HasValue Then
            parameterValue = x_dailydepositproduct.AgentId
        Else
            parameterValue = DBNull.Value
        End If

        ' Integer and decimal properties are sent as they are. Int32.MinValue, for example, is
        ' stored as -2147483648 here, although Update turns that same value into NULL.
        db.AddInParameter(cmd, db.BuildParameterName("AgentId"), DbType.Int32, parameterValue)

        If x_dailydepositproduct.AgentClientId.HasValue Then
            parameterValue = x_dailydepositproduct.AgentClientId
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AgentClientId"), DbType.Int32, parameterValue)

        If x_dailydepositproduct.InterestRate.HasValue Then
            parameterValue = x_dailydepositproduct.InterestRate
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, parameterValue)

        If x_dailydepositproduct.ProductAmount.HasValue Then
            parameterValue = x_dailydepositproduct.ProductAmount
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ProductAmount"), DbType.Decimal, parameterValue)

        If x_dailydepositproduct.InterestAmount.HasValue Then
            parameterValue = x_dailydepositproduct.InterestAmount
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, parameterValue)

        If x_dailydepositproduct.doPost.HasValue Then
            parameterValue = x_dailydepositproduct.doPost
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("doPost"), DbType.Boolean, parameterValue)

        If x_dailydepositproduct.isPosted.HasValue Then
            parameterValue = x_dailydepositproduct.isPosted
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("isPosted"), DbType.Boolean, parameterValue)

        If x_dailydepositproduct.MinimumInterestAmount.HasValue Then
            parameterValue = x_dailydepositproduct.MinimumInterestAmount
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, parameterValue)

        ' For the four date columns, DateTime.MinValue is also treated as "no date". For example,
        ' FromDate = DateTime.MinValue inserts NULL, which also keeps that value away from the
        ' database's own date range.
        If x_dailydepositproduct.FromDate.HasValue AndAlso x_dailydepositproduct.FromDate.Value <> DateTime.MinValue Then
            parameterValue = x_dailydepositproduct.FromDate
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, parameterValue)

        If x_dailydepositproduct.ToDate.HasValue AndAlso x_dailydepositproduct.ToDate.Value <> DateTime.MinValue Then
            parameterValue = x_dailydepositproduct.ToDate
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, parameterValue)

        If x_dailydepositproduct.EnteredBy.HasValue Then
            parameterValue = x_dailydepositproduct.EnteredBy
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, parameterValue)

        ' Remarks is a reference type, so Nothing maps to NULL, while an empty string is stored as
        ' an empty string.
        If x_dailydepositproduct.Remarks Is Nothing Then
            parameterValue = DBNull.Value
        Else
            parameterValue = x_dailydepositproduct.Remarks
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

        If x_dailydepositproduct.OrgElementId.HasValue Then
            parameterValue = x_dailydepositproduct.OrgElementId
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)

        If x_dailydepositproduct.CreatedBy.HasValue Then
            parameterValue = x_dailydepositproduct.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

        If x_dailydepositproduct.CreatedOn.HasValue AndAlso x_dailydepositproduct.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = x_dailydepositproduct.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

        If x_dailydepositproduct.LastModifiedBy.HasValue Then
            parameterValue = x_dailydepositproduct.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

        If x_dailydepositproduct.LastModifiedOn.HasValue AndAlso x_dailydepositproduct.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = x_dailydepositproduct.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)


        ' With no transaction, the Enterprise Library Database opens its own connection for the
        ' call; with one, the command runs on the transaction's connection.
        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric value, and CInt narrows it to Integer.
                ' A new identity of 57 returns as 57, and a NULL result would make the conversion
                ' fail instead of setting the id.
                DailyDepositProductId = CInt(db.ExecuteScalar(cmd))
            Else
                DailyDepositProductId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction keeps
            ' its connection open so that later statements and the commit can still use it.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods 0-6"
    
    '''<summary>
    ''' Updates a record in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct) As Integer
        ' Nothing for the criteria makes the full overload update the single row whose
        ' DailyDepositProductId matches the object.
        Update = Update(x_dailydepositproduct, Nothing, Nothing, String.Empty)
    End Function

    
    '''<summary>
    ''' Updates a record in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction) As Integer
        ' Key-based update run inside the caller's transaction, with the default connection name.
        Update = Update(x_dailydepositproduct, Nothing, transaction, String.Empty)
    End Function

    
    '''<summary>
    ''' Updates a record in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <param name="connectionStringName"> name of the connection string. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction, connectionStringName As String) As Integer
        Update = Update(x_dailydepositproduct, Nothing, transaction, connectionStringName)
    End Function

    '''<summary>
    ''' Updates records in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be updated.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, criteria As String) As Integer
        ' With criteria, the object's non-null properties are written to every row the condition
        ' matches, and its DailyDepositProductId is not used.
        Update = Update(x_dailydepositproduct, criteria, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' Updates records in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be updated.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, criteria As String, connectionStringName As String) As Integer
        Update = Update(x_dailydepositproduct, criteria, Nothing, connectionStringName)
    End Function


    '''<summary>
    ''' Updates records in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be updated.</param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, criteria As String, transaction As DbTransaction) As Integer
        Update = Update(x_dailydepositproduct, criteria, transaction, String.Empty)
    End Function

    
    '''<summary>
    ''' Updates records in the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to update. </param>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be updated.</param>
    ''' <param name="transaction"> A valid transaction object. </param>
    ''' <param name="connectionStringName"> name of the connection string. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Update(x_dailydepositproduct As x_DailyDepositProduct, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        ' Full update: the other Update overloads all end here. It returns the number of affected
        ' rows, or 0 without running any SQL when the object has no values to set.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim parameterValue As Object

        ' The builder first collects only the SET list. The "update ... set" prefix is inserted
        ' later, so an empty builder below can mean "no columns yet".
        Dim sqlCommand As StringBuilder = New StringBuilder

        ' Only properties that have a value go into the SET list, so Nothing means "leave this
        ' column unchanged". For example, AgentId = 5 and Remarks = "x" alone give "AgentId =
        ' @AgentId, Remarks = @Remarks".
        If x_dailydepositproduct.AgentId.HasValue Then
            ' A comma goes in front of every item except the first one, so the list never starts
            ' with a separator or has a trailing one.
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AgentId = {0}", db.BuildParameterName("AgentId"))
        End If

        If x_dailydepositproduct.AgentClientId.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
        End If

        If x_dailydepositproduct.InterestRate.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
        End If

        If x_dailydepositproduct.ProductAmount.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ProductAmount = {0}", db.BuildParameterName("ProductAmount"))
        End If

        If x_dailydepositproduct.InterestAmount.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
        End If

        If x_dailydepositproduct.doPost.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("doPost = {0}", db.BuildParameterName("doPost"))
        End If

        If x_dailydepositproduct.isPosted.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("isPosted = {0}", db.BuildParameterName("isPosted"))
        End If

        If x_dailydepositproduct.MinimumInterestAmount.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("MinimumInterestAmount = {0}", db.BuildParameterName("MinimumInterestAmount"))
        End If

        ' Unlike Insert, a DateTime.MinValue date still gets a SET item here; the parameter code
        ' below turns it into NULL, which clears the column.
        If x_dailydepositproduct.FromDate.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If

        If x_dailydepositproduct.ToDate.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If

        If x_dailydepositproduct.EnteredBy.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        ' An empty Remarks string still counts as a value and overwrites the column; only Nothing
        ' leaves it untouched.
        If x_dailydepositproduct.Remarks IsNot Nothing Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If x_dailydepositproduct.OrgElementId.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If

        If x_dailydepositproduct.CreatedBy.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_dailydepositproduct.CreatedOn.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_dailydepositproduct.LastModifiedBy.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_dailydepositproduct.LastModifiedOn.HasValue Then
            If Not (String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' When no property has a value there is nothing to set, so the method returns 0 affected
        ' rows without building a command.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria the row is chosen by its key, and the matching parameter is added near
        ' the end of the method.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  DailyDepositProductId = {0}", db.BuildParameterName("DailyDepositProductId"))
        Else
            ' The criteria text is placed into the statement exactly as given, so it must be a
            ' valid SQL condition on this table, without the "where" keyword.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is added only now, after the SET list was checked for being empty, so that
        ' check never saw this text.
        sqlCommand.Insert(0, "update x_DailyDepositProduct set ")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameters must be added under the same HasValue and IsNot Nothing conditions as the
        ' SET items above; a mismatch leaves a placeholder without a value or a value without a
        ' placeholder.
        If x_dailydepositproduct.AgentId.HasValue Then
            ' MinValue is the way to clear a column: a property set to Int32.MinValue,
            ' Decimal.MinValue or DateTime.MinValue produces "column = NULL". For example,
            ' EnteredBy = Int32.MinValue sets EnteredBy to NULL.
            If x_dailydepositproduct.AgentId.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.AgentId
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AgentId"), DbType.Int32, parameterValue)
        End If

        If x_dailydepositproduct.AgentClientId.HasValue Then
            If x_dailydepositproduct.AgentClientId.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.AgentClientId
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AgentClientId"), DbType.Int32, parameterValue)
        End If

        If x_dailydepositproduct.InterestRate.HasValue Then
            If x_dailydepositproduct.InterestRate.Value = Decimal.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.InterestRate
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, parameterValue)
        End If

        If x_dailydepositproduct.ProductAmount.HasValue Then
            If x_dailydepositproduct.ProductAmount.Value = Decimal.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.ProductAmount
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ProductAmount"), DbType.Decimal, parameterValue)
        End If

        If x_dailydepositproduct.InterestAmount.HasValue Then
            If x_dailydepositproduct.InterestAmount.Value = Decimal.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.InterestAmount
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, parameterValue)
        End If

        ' The two Boolean columns have no "clear" value, so through this method they can only be
        ' set to True or False, never back to NULL.
        If x_dailydepositproduct.doPost.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("doPost"), DbType.Boolean, x_dailydepositproduct.doPost)
        End If

        If x_dailydepositproduct.isPosted.HasValue Then
            db.AddInParameter(cmd, db.BuildParameterName("isPosted"), DbType.Boolean, x_dailydepositproduct.isPosted)
        End If

        If x_dailydepositproduct.MinimumInterestAmount.HasValue Then
            If x_dailydepositproduct.MinimumInterestAmount.Value = Decimal.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.MinimumInterestAmount
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, parameterValue)
        End If

        ' DateTime.MinValue maps to DBNull. Any other date, for example FromDate = 1 March, is
        ' sent as it is.
        If x_dailydepositproduct.FromDate.HasValue Then
            If x_dailydepositproduct.FromDate.Value = DateTime.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.FromDate
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, parameterValue)
        End If

        If x_dailydepositproduct.ToDate.HasValue Then
            If x_dailydepositproduct.ToDate.Value = DateTime.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.ToDate
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, parameterValue)
        End If

        If x_dailydepositproduct.EnteredBy.HasValue Then
            If x_dailydepositproduct.EnteredBy.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.EnteredBy
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, parameterValue)
        End If

        ' Remarks is sent as it is, so an empty string is written as empty text and the column
        ' cannot be set to NULL here.
        If x_dailydepositproduct.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, x_dailydepositproduct.Remarks)
        End If

        If x_dailydepositproduct.OrgElementId.HasValue Then
            If x_dailydepositproduct.OrgElementId.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.OrgElementId
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)
        End If

        If x_dailydepositproduct.CreatedBy.HasValue Then
            If x_dailydepositproduct.CreatedBy.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.CreatedBy
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        End If

        If x_dailydepositproduct.CreatedOn.HasValue Then
            If x_dailydepositproduct.CreatedOn.Value = DateTime.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.CreatedOn
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
        End If

        If x_dailydepositproduct.LastModifiedBy.HasValue Then
            If x_dailydepositproduct.LastModifiedBy.Value = Int32.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.LastModifiedBy
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        End If

        If x_dailydepositproduct.LastModifiedOn.HasValue Then
            If x_dailydepositproduct.LastModifiedOn.Value = DateTime.MinValue Then
                parameterValue = DBNull.Value
            Else
                parameterValue = x_dailydepositproduct.LastModifiedOn
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        End If

        ' The key parameter is added only in the key-based case, matching the where clause built
        ' earlier; with criteria, the object's DailyDepositProductId is ignored.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("DailyDepositProductId"), DbType.Int32, x_dailydepositproduct.DailyDepositProductId)
        End If
        Try
            ' ExecuteNonQuery returns the count of affected rows, which the caller can check: 0
            ' means no row matched the key or the criteria.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method opened itself is closed; a transaction's
            ' connection stays open for the caller.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Delete Methods 0-3"

    '''<summary>
    ''' Deletes a record from the x_DailyDepositProduct table by its primary key.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to delete. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(x_dailydepositproduct As x_DailyDepositProduct) As Integer
        ' Deletes the one row whose DailyDepositProductId equals the object's key, using the
        ' default connection and no transaction.
        Delete = Delete(x_dailydepositproduct, Nothing, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' Deletes a record from the x_DailyDepositProduct table by its primary key.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to delete. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction) As Integer
        Delete = Delete(x_dailydepositproduct, Nothing, transaction, String.Empty)
    End Function

    '''<summary>
    ''' Deletes a record from the x_DailyDepositProduct table by its primary key.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to delete. </param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(x_dailydepositproduct As x_DailyDepositProduct, transaction As DbTransaction, connectionStringName As String) As Integer
        Delete = Delete(x_dailydepositproduct, Nothing, transaction, connectionStringName)
    End Function


    '''<summary>
    ''' Deletes records from the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be deleted.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(criteria As String) As Integer
        ' These criteria-only overloads pass Nothing for the object, so their criteria must not be
        ' empty: the key branch of the full overload reads the object's DailyDepositProductId.
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' Deletes records from the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be deleted.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function


    '''<summary>
    ''' Deletes records from the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be deleted.</param>
    ''' <param name="transaction"> A valid transaction object.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    '''<summary>
    ''' Deletes records from the x_DailyDepositProduct table.
    '''</summary>
    ''' <param name="x_dailydepositproduct"> x_DailyDepositProduct object to delete. </param>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be deleted.</param>
    ''' <param name="transaction"> A valid transaction object.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>Number of affected records.</returns>
    Public Shared Function Delete(x_dailydepositproduct As x_DailyDepositProduct, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Full delete: when criteria is given it wins and the object is not read; otherwise the
        ' object's key selects the row. It returns the number of deleted rows.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder
        ' With no "where" clause added this would delete every row, but one of the two branches
        ' below always appends a condition.
        sqlCommand.AppendFormat("delete from x_DailyDepositProduct")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where DailyDepositProductId =  {0}", db.BuildParameterName("DailyDepositProductId"))
        Else
            ' The criteria is placed into the SQL exactly as given, so a condition such as
            ' "isPosted = 1" deletes every row where that condition holds.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The key parameter is added only when the where clause above uses the key placeholder, so
        ' the text and the parameters stay matched.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("DailyDepositProductId"), DbType.Int32, x_dailydepositproduct.DailyDepositProductId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction is using it, as in Insert
            ' and Update.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Methods 0-4"

    ''' <summary>
    ''' Retrieves records from the x_DailyDepositProduct table.
    ''' </summary>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be retrieved.</param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>List&lt; x_DailyDepositProduct &gt;.</returns>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_DailyDepositProduct)
        ' Every column is selected because BuildList reads each column by name; the criteria is
        ' appended as raw SQL after "where".
        Dim sql As String = "select * from x_DailyDepositProduct"
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is built from plain SQL text with no parameters, so any values inside the
            ' criteria must already be written as SQL literals.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' The whole result set is read into objects before the reader is closed in Finally, so
            ' the returned list does not depend on an open reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed only if ExecuteReader succeeded and it is still open; it is
            ' Nothing when the query itself failed.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves all records from the x_DailyDepositProduct table.
    ''' </summary>
    ''' <returns>List&lt; x_DailyDepositProduct &gt;.</returns>
    Public Shared Function Retrieve() As List(Of x_DailyDepositProduct)
        ' Empty criteria means no where clause, so every row of the table is returned.
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    
    ''' <summary>
    ''' Retrieves records from the x_DailyDepositProduct table.
    ''' </summary>
    ''' <param name="criteria">A condition, without the 'where' keyword, to specify what to be retrieved.</param>
    ''' <returns>List&lt; x_DailyDepositProduct &gt;.</returns>
    Public Shared Function Retrieve(criteria As String) As List(Of x_DailyDepositProduct)
        ' An empty or Nothing criteria returns the whole table, the same as the overload that
        ' takes no arguments.
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Retrieves a single record from the x_DailyDepositProduct table
    ''' </summary>
    ''' <param name="dailydepositproductid"></param>
    ''' <param name="connectionStringName">Name of the connection string.</param>
    ''' <returns>x_DailyDepositProduct, or Nothing when not found.</returns>
    Public Shared Function RetrieveByKey(dailydepositproductid As Integer, connectionStringName As String) As x_DailyDepositProduct
        ' The key is formatted into the criteria text, so 42 becomes "DailyDepositProductId = 42"
        ' and then "select * from x_DailyDepositProduct where DailyDepositProductId = 42".
        Dim a_x_dailydepositproduct As List(Of x_DailyDepositProduct) = Retrieve(String.Format("DailyDepositProductId = {0}", dailydepositproductid), connectionStringName)
        ' No match gives Nothing instead of an error, so callers must check the result before
        ' using it.
        If a_x_dailydepositproduct.Count = 0 Then
            RetrieveByKey = Nothing
        Else
            ' If more than one row matched, only the first one the reader returned would be used.
            RetrieveByKey = a_x_dailydepositproduct(0)
        End If
    End Function

    ''' <summary>
    ''' Retrieves a single record from the x_DailyDepositProduct table
    ''' </summary>
    ''' <param name="dailydepositproductid"></param>
    ''' <returns>x_DailyDepositProduct, or Nothing when not found.</returns>
    Public Shared Function RetrieveByKey(dailydepositproductid As Integer) As x_DailyDepositProduct
        ' An empty connection name makes Retrieve use the configured default connection.
        Dim a_x_dailydepositproduct As x_DailyDepositProduct = RetrieveByKey(dailydepositproductid, String.Empty)
        RetrieveByKey = a_x_dailydepositproduct
    End Function

#End Region

#Region " Build List Function For Retrieve Methods"

    ''' <summary>
    ''' Turns each row of an open reader into a new object. It reads until Read() returns False, so
    ''' an empty result gives an empty list, never Nothing.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_DailyDepositProduct)
        BuildList = New List(Of x_DailyDepositProduct)
        Dim x_dailydepositproduct As x_DailyDepositProduct

        Do While dataReader.Read()
            x_dailydepositproduct = New x_DailyDepositProduct()
            ' Columns are looked up by name, so the query must return all eighteen names. For a
            ' NULL column the property is not assigned and keeps whatever value the new object
            ' starts with.
            If Not IsDBNull(dataReader("DailyDepositProductId")) Then x_dailydepositproduct.DailyDepositProductId = CInt(dataReader("DailyDepositProductId"))
            If Not IsDBNull(dataReader("AgentId")) Then x_dailydepositproduct.AgentId = CInt(dataReader("AgentId"))
            If Not IsDBNull(dataReader("AgentClientId")) Then x_dailydepositproduct.AgentClientId = CInt(dataReader("AgentClientId"))
            If Not IsDBNull(dataReader("InterestRate")) Then x_dailydepositproduct.InterestRate = CDec(dataReader("InterestRate"))
            If Not IsDBNull(dataReader("ProductAmount")) Then x_dailydepositproduct.ProductAmount = CDec(dataReader("ProductAmount"))
            If Not IsDBNull(dataReader("InterestAmount")) Then x_dailydepositproduct.InterestAmount = CDec(dataReader("InterestAmount"))
            If Not IsDBNull(dataReader("doPost")) Then x_dailydepositproduct.doPost = CBool(dataReader("doPost"))
            If Not IsDBNull(dataReader("isPosted")) Then x_dailydepositproduct.isPosted = CBool(dataReader("isPosted"))
            If Not IsDBNull(dataReader("MinimumInterestAmount")) Then x_dailydepositproduct.MinimumInterestAmount = CDec(dataReader("MinimumInterestAmount"))
            If Not IsDBNull(dataReader("FromDate")) Then x_dailydepositproduct.FromDate = CDate(dataReader("FromDate"))
            If Not IsDBNull(dataReader("ToDate")) Then x_dailydepositproduct.ToDate = CDate(dataReader("ToDate"))
            If Not IsDBNull(dataReader("EnteredBy")) Then x_dailydepositproduct.EnteredBy = CInt(dataReader("EnteredBy"))
            ' CStr, like the other conversion calls, is reached only after the DBNull check,
            ' because converting DBNull would fail.
            If Not IsDBNull(dataReader("Remarks")) Then x_dailydepositproduct.Remarks = CStr(dataReader("Remarks"))
            If Not IsDBNull(dataReader("OrgElementId")) Then x_dailydepositproduct.OrgElementId = CInt(dataReader("OrgElementId"))
            If Not IsDBNull(dataReader("CreatedBy")) Then x_dailydepositproduct.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) Then x_dailydepositproduct.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_dailydepositproduct.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_dailydepositproduct.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            ' A fresh object is created on each pass, so every list entry is a separate instance.
            BuildList.Add(x_dailydepositproduct)
        Loop

    End Function
#End Region

#Region "To Object List"

    ''' <summary>
    ''' Copies DataTable rows into objects by matching each public property name of
    ''' x_DailyDepositProduct to a column with the same name.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_DailyDepositProduct)

        ' An empty table returns Nothing, not an empty list, and a table that is Nothing fails on
        ' this Rows access.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim x_dailydepositproductList As List(Of x_DailyDepositProduct) = New List(Of x_DailyDepositProduct)
        ' This first instance is used only to get the property list; each row gets its own new
        ' object inside the loop.
        Dim x_dailydepositproduct As x_DailyDepositProduct = New x_DailyDepositProduct()

        ' GetProperties returns every public instance property, so every one of them needs a
        ' column of the same name in the table, or the row lookup below fails.
        Dim properties() As PropertyInfo = x_dailydepositproduct.[GetType]().GetProperties()
        Dim row As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            row = dt.Rows(i)
            x_dailydepositproduct = New x_DailyDepositProduct()

            ' The values are copied without any type conversion, so each column's data type must
            ' be assignable to its property's type, for example an Int32 column for an Integer?
            ' property.
            For Each info As PropertyInfo In properties
                ' DBNull is turned into Nothing, which leaves a Nullable property without a value.
                If row(info.Name) Is DBNull.Value Then
                    info.SetValue(x_dailydepositproduct, Nothing, Nothing)
                Else
                    info.SetValue(x_dailydepositproduct, row(info.Name), Nothing)
                End If
            Next
            x_dailydepositproductList.Add(x_dailydepositproduct)

        Next

        x_dailydepositproduct = Nothing
        properties = Nothing
        Return x_dailydepositproductList

    End Function

#End Region

#Region "To DataTable"

    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of the list's items and fills one
    ''' row per object. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(x_dailydepositproductList As List(Of x_DailyDepositProduct)) As DataTable
        If x_dailydepositproductList.Count = 0 Then
            Return Nothing
        End If

        ' The columns are taken from the first item's runtime type, so every item in the list must
        ' have the same properties.
        Dim properties() As PropertyInfo = x_dailydepositproductList(0).[GetType]().GetProperties()

        Dim dt As New DataTable()
        Dim row As DataRow

        For i As Integer = 0 To properties.Length - 1 Step 1
            Dim [property] As PropertyInfo = properties(i)
            ' Nullable types are unwrapped because a DataColumn cannot use System.Nullable as its
            ' data type; the NULL cases are stored as DBNull instead.
            If [property].PropertyType.IsGenericType Then
                ' Reads the type argument out of the type's name. For example,
                ' "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]", the
                ' brackets are removed to give "System.Int32", and that name is resolved without
                ' throwing and ignoring case.
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used as the column type
                ' directly.
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        ' Rows are added in list order, so row i of the table matches item i of the list.
        For i As Integer = 0 To x_dailydepositproductList.Count - 1 Step 1
            Dim x_dailydepositproduct As x_DailyDepositProduct = x_dailydepositproductList(i)
            row = dt.NewRow()

            For j As Integer = 0 To properties.Length - 1 Step 1
                Dim [property] As PropertyInfo = properties(j)
                ' A Nothing value, whether a Nullable without a value or a Nothing string, is
                ' stored as DBNull, since a DataRow holds DBNull for missing values.
                If [property].GetValue(x_dailydepositproduct, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(x_dailydepositproduct, Nothing)
                End If
            Next
            ' NewRow only creates a row that follows the table's schema; the row becomes part of
            ' the table only when Rows.Add is called.
            dt.Rows.Add(row)
        Next
        row = Nothing
        properties = Nothing
        Return dt
    End Function


#End Region

End Class
End Namespace
