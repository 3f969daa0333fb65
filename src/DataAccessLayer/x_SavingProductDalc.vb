Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps rows of the x_SavingProduct table to and from its model type through the Enterprise
    ''' Library Database abstraction, building insert, update, delete and select statements as text.
    ''' Each operation has one full worker overload that the thinner overloads call with defaults.
    ''' The worker picks a Database from the given connection-string name, or from
    ''' ConfigManager.ConnectionStringName when that name is empty, and runs either on its own
    ''' connection or inside a caller's DbTransaction. Insert, update and delete send column and key
    ''' values as command parameters, while a criteria string is spliced into the WHERE clause as
    ''' text, and so is the key in RetrieveByKey. Reads go through BuildList, and two reflection
    ''' helpers convert between model lists and DataTables by matching property names to column
    ''' names.
    ''' </summary>
    Public Class x_SavingProductDalc


#Region "Insert Methods"
        ''' <summary>
        ''' Insert Methods using default connectionstring
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct)
            ' The worker writes the new key into this local, which is dropped when the call
            ' returns; callers that need the generated key should use an overload with a ByRef
            ' SavingProductId.
            Dim SavingProductId As Integer = 0
            ' Nothing for the transaction makes the worker run on its own connection, and
            ' String.Empty makes it fall back to ConfigManager.ConnectionStringName.
            Insert(x_savingproduct, Nothing, String.Empty, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using custom connectionstring
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal connectionStringName As String)
            ' Scratch holder for the generated key, so this overload can reuse the full worker
            ' while returning nothing to the caller.
            Dim SavingProductId As Integer = 0
            ' Only the connection-string name differs from the default overload; a Nothing or
            ' empty name still selects the configured default, because the worker tests it with
            ' String.IsNullOrEmpty.
            Insert(x_savingproduct, Nothing, connectionStringName, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using default connectionstring with ref parameter to pass primarykey
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByRef SavingProductId As Integer)
            ' The caller's variable is forwarded by reference, so after this call it holds the
            ' value returned by the insert batch's identity select.
            Insert(x_savingproduct, Nothing, String.Empty, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using custom connectionstring with ref parameter to pass primarykey
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal connectionStringName As String, ByRef SavingProductId As Integer)
            ' Same as the default-key overload, but the Database is created from the named
            ' connection string, and the generated key still flows back through the ByRef
            ' argument.
            Insert(x_savingproduct, Nothing, connectionStringName, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using default connectionstring, dbtransaction object with ref parameter to pass primarykey
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction, ByRef SavingProductId As Integer)
            ' When a transaction is given, the worker runs the command on it and leaves the
            ' connection open for the caller, who owns commit, rollback and closing.
            Insert(x_savingproduct, transaction, String.Empty, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using custom connectionstring, transaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            ' The generated key is caught here and discarded; the insert still takes part in the
            ' caller's transaction.
            Dim SavingProductId As Integer = 0
            ' The argument order here is model, transaction, name, key, matching the worker's
            ' signature; the public overload takes the transaction before the name as well.
            Insert(x_savingproduct, transaction, connectionStringName, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using default connectionstring with dbtransaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction)
            ' Local key holder only; the transactional insert's new key is not returned from this
            ' overload.
            Dim SavingProductId As Integer = 0
            ' An empty name makes the worker resolve the default database even though a
            ' transaction is supplied; the Database it creates is used only to build and run the
            ' command on that transaction.
            Insert(x_savingproduct, transaction, String.Empty, SavingProductId)
        End Sub

        ''' <summary>
        ''' Insert Methods using custom connectionstring, dbtransaction object with ref parameter to pass primarykey
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be inserted</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Sub Insert(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef SavingProductId As Integer)
            ' Full insert worker that every other Insert overload reaches: it builds one
            ' parameterised INSERT followed by an identity select, binds all seventeen non-key
            ' columns, runs the batch as a scalar, and writes the returned value into
            ' SavingProductId.
            Dim db As Database
            ' A Nothing or empty name both select the configured default database; any other text
            ' must name a connection string the factory can resolve, or CreateDatabase throws.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCmd As DbCommand
            Dim paramValue As Object
            ' The column list and the values list are written in the same order, so a column added
            ' or removed in one place must be changed in the other and in the parameter bindings
            ' below.
            Dim sb_SqlQuery As New StringBuilder
            sb_SqlQuery.Append("insert into x_SavingProduct(")
            sb_SqlQuery.Append("[AccountHeadId], [AccountId], [FromDate], [ToDate], [Product], [ZoneFlag], [PostedFlag], [DoPostInterest], [InterestAmount], [InterestRate], [LastInterestCreditDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [EnteredBy], [remarks]")
            sb_SqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so the placeholder in the
            ' SQL text matches the name used when the parameter is added later.
            sb_SqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("Product"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("ZoneFlag"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("PostedFlag"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("DoPostInterest"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastInterestCreditDate"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sb_SqlQuery.AppendFormat(", {0}", db.BuildParameterName("remarks"))
            sb_SqlQuery.Append(")")
            ' Appending scope_identity() in the same batch makes ExecuteScalar return the identity
            ' value created by this INSERT in this scope, which becomes the returned
            ' SavingProductId.
            sb_SqlQuery.Append(" select scope_identity()")
            ' A text command is used rather than a stored procedure, so the statement above is
            ' what the server runs, with the parameters bound below.
            sqlCmd = db.GetSqlStringCommand(sb_SqlQuery.ToString())
            ' Each optional property is bound either to its value or to DBNull.Value; a property
            ' left as Nothing therefore inserts SQL NULL rather than being left out of the
            ' statement.
            If x_savingproduct.AccountHeadId IsNot Nothing Then
                paramValue = x_savingproduct.AccountHeadId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)
            If x_savingproduct.AccountId IsNot Nothing Then
                paramValue = x_savingproduct.AccountId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)
            ' Dates also treat DateTime.MinValue as empty: a FromDate set to DateTime.MinValue
            ' inserts NULL, the same as a FromDate of Nothing.
            If x_savingproduct.FromDate IsNot Nothing AndAlso x_savingproduct.FromDate.Value <> DateTime.MinValue Then
                paramValue = x_savingproduct.FromDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("FromDate"), DbType.DateTime, paramValue)
            If x_savingproduct.ToDate IsNot Nothing AndAlso x_savingproduct.ToDate.Value <> DateTime.MinValue Then
                paramValue = x_savingproduct.ToDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("ToDate"), DbType.DateTime, paramValue)
            ' Only a Nothing test applies to the decimal columns on insert, so Decimal.MinValue is
            ' sent as an ordinary value here, unlike in Update, where it becomes NULL.
            If x_savingproduct.Product IsNot Nothing Then
                paramValue = x_savingproduct.Product
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("Product"), DbType.Decimal, paramValue)
            If x_savingproduct.ZoneFlag IsNot Nothing Then
                paramValue = x_savingproduct.ZoneFlag
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("ZoneFlag"), DbType.Int32, paramValue)
            ' Boolean flags have no sentinel value; True and False are stored as given and only
            ' Nothing becomes NULL.
            If x_savingproduct.PostedFlag IsNot Nothing Then
                paramValue = x_savingproduct.PostedFlag
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("PostedFlag"), DbType.Boolean, paramValue)
            If x_savingproduct.DoPostInterest IsNot Nothing Then
                paramValue = x_savingproduct.DoPostInterest
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("DoPostInterest"), DbType.Boolean, paramValue)
            If x_savingproduct.InterestAmount IsNot Nothing Then
                paramValue = x_savingproduct.InterestAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, paramValue)
            If x_savingproduct.InterestRate IsNot Nothing Then
                paramValue = x_savingproduct.InterestRate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, paramValue)
            If x_savingproduct.LastInterestCreditDate IsNot Nothing AndAlso x_savingproduct.LastInterestCreditDate.Value <> DateTime.MinValue Then
                paramValue = x_savingproduct.LastInterestCreditDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastInterestCreditDate"), DbType.DateTime, paramValue)
            ' The user-id columns are bound with only a Nothing test, so Int32.MinValue is sent
            ' unchanged on insert.
            If x_savingproduct.CreatedBy IsNot Nothing Then
                paramValue = x_savingproduct.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            ' CreatedOn follows the same date rule: Nothing or DateTime.MinValue both store NULL,
            ' so callers must set the timestamp themselves if the column should hold one.
            If x_savingproduct.CreatedOn IsNot Nothing AndAlso x_savingproduct.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = x_savingproduct.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If x_savingproduct.LastModifiedBy IsNot Nothing Then
                paramValue = x_savingproduct.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If x_savingproduct.LastModifiedOn IsNot Nothing AndAlso x_savingproduct.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = x_savingproduct.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
            If x_savingproduct.EnteredBy IsNot Nothing Then
                paramValue = x_savingproduct.EnteredBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)
            ' An empty remarks string is still a value and is stored as an empty string; only
            ' Nothing becomes NULL.
            If x_savingproduct.remarks IsNot Nothing Then
                paramValue = x_savingproduct.remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(sqlCmd, db.BuildParameterName("remarks"), DbType.String, paramValue)
            ' Both branches run the same command; they differ only in whether the Database manages
            ' the connection or the caller's transaction supplies it.
            Try
                If (transaction Is Nothing) Then
                    ' CInt converts the scalar from the identity select into the key; the batch
                    ' must return a non-null value for this conversion to succeed.
                    SavingProductId = CInt(db.ExecuteScalar(sqlCmd))
                Else
                    ' Running on the caller's transaction ties the insert to its commit or
                    ' rollback, and the key is known before the transaction ends.
                    SavingProductId = CInt(db.ExecuteScalar(sqlCmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Cleanup runs only when no transaction was passed, because a transactional
                ' connection belongs to the caller and closing it here would end the transaction's
                ' work.
                If transaction Is Nothing Then
                    ' The command's Connection may be Nothing or already closed after execution,
                    ' so both are checked before calling Close.
                    If Not sqlCmd.Connection Is Nothing Then
                        If sqlCmd.Connection.State = ConnectionState.Open Then
                            sqlCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"
        ''' <summary>
        ''' Update Methods using default connectionstring
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct) As Integer
            ' Nothing criteria sends the worker down the key path, so the row whose
            ' SavingProductId equals the model's SavingProductId is the one updated.
            Return Update(x_savingproduct, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update Methods using default connectionstring with dbtransaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Key-based update on the caller's transaction; the returned count is the number of
            ' rows the statement affected.
            Return Update(x_savingproduct, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update Methods using custom connectionstring, dbtransaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Same key-based update, but the Database is created from the named connection string.
            Return Update(x_savingproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Update Methods using default connectionstring
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="criteria">SQL Criteria string.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal criteria As String) As Integer
            ' A non-empty criteria replaces the key match entirely, so every row it selects gets
            ' the same SET values and the model's SavingProductId is not used.
            Return Update(x_savingproduct, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Update Methods using custom connectionstring and SQL criteria string
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based update against the named database; the return value tells how many
            ' rows matched.
            Return Update(x_savingproduct, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Update Methods using default connectionstring, dbtransaction object and SQL criteria string
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction, with the default connection
            ' string.
            Return Update(x_savingproduct, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Update Methods using custom connectionstring, dbtransaction object and SQL criteria string
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be updated.</param>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function Update(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full update worker: it builds a SET clause only from properties that are not
            ' Nothing, binds a parameter for each of them, and returns the number of rows the
            ' UPDATE affected, or 0 when there is nothing to set.
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCmd As DbCommand
            ' The SET clause is gathered on its own first so that an empty result can be detected
            ' before the WHERE clause and the UPDATE prefix are added.
            Dim sb_setClause As New StringBuilder
            ' Nothing means "leave this column as it is", so a model filled only partly updates
            ' only the columns that were set.
            If x_savingproduct.AccountHeadId IsNot Nothing Then
                ' The builder is empty only before the first assignment, so every assignment after
                ' the first gets a leading comma and the first gets none.
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If x_savingproduct.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            ' Here a date equal to DateTime.MinValue still adds its assignment; the parameter
            ' block below is what turns that sentinel into NULL.
            If x_savingproduct.FromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If
            If x_savingproduct.ToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If
            If x_savingproduct.Product IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("Product = {0}", db.BuildParameterName("Product"))
            End If
            If x_savingproduct.ZoneFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("ZoneFlag = {0}", db.BuildParameterName("ZoneFlag"))
            End If
            ' Boolean and string properties join the SET clause like the rest; they differ only in
            ' the parameter block, where they have no NULL sentinel.
            If x_savingproduct.PostedFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("PostedFlag = {0}", db.BuildParameterName("PostedFlag"))
            End If
            If x_savingproduct.DoPostInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("DoPostInterest = {0}", db.BuildParameterName("DoPostInterest"))
            End If
            If x_savingproduct.InterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If
            If x_savingproduct.InterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            If x_savingproduct.LastInterestCreditDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("LastInterestCreditDate = {0}", db.BuildParameterName("LastInterestCreditDate"))
            End If
            If x_savingproduct.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_savingproduct.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_savingproduct.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_savingproduct.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If x_savingproduct.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If x_savingproduct.remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb_setClause.ToString()) Then
                    sb_setClause.Append(", ")
                End If
                sb_setClause.AppendFormat("remarks = {0}", db.BuildParameterName("remarks"))
            End If

            ' With no property set there is no valid UPDATE, so 0 is returned without running a
            ' command; callers cannot tell this apart from an update that matched no rows.
            If sb_setClause.Length = 0 Then
                Return 0
            End If

            ' Key mode: for a model with only InterestRate set, the text becomes "update
            ' x_SavingProduct set InterestRate = " plus its placeholder, then the WHERE on the
            ' SavingProductId placeholder.
            If String.IsNullOrEmpty(criteria) Then
                sb_setClause.AppendFormat("  where  SavingProductId = {0}", db.BuildParameterName("SavingProductId"))
            Else
                ' Criteria mode: the string is appended after WHERE exactly as given, so it must
                ' be valid SQL for this table, with quoting and values written in.
                sb_setClause.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted at position 0 only after the emptiness test, because adding
            ' it earlier would make the builder non-empty and break both the comma rule and the
            ' early return.
            sb_setClause.Insert(0, "update x_SavingProduct set ")
            sqlCmd = db.GetSqlStringCommand(sb_setClause.ToString())
            ' This parameter block must use the same Nothing tests as the SET clause, so that
            ' every placeholder in the text gets exactly one bound parameter.
            If x_savingproduct.AccountHeadId IsNot Nothing Then
                ' Int32.MinValue is the "clear this column" signal: AccountHeadId = Int32.MinValue
                ' writes NULL, while Nothing leaves the column untouched and 5 writes 5.
                If (x_savingproduct.AccountHeadId = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_savingproduct.AccountHeadId)
                End If
            End If
            If x_savingproduct.AccountId IsNot Nothing Then
                If (x_savingproduct.AccountId = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("AccountId"), DbType.Int32, x_savingproduct.AccountId)
                End If
            End If
            If x_savingproduct.FromDate IsNot Nothing Then
                ' DateTime.MinValue clears the date to NULL; any other date is written as is.
                If (x_savingproduct.FromDate = DateTime.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("FromDate"), DbType.DateTime, x_savingproduct.FromDate)
                End If
            End If
            If x_savingproduct.ToDate IsNot Nothing Then
                If (x_savingproduct.ToDate = DateTime.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("ToDate"), DbType.DateTime, x_savingproduct.ToDate)
                End If
            End If
            If x_savingproduct.Product IsNot Nothing Then
                ' Decimal.MinValue is the sentinel that clears the decimal columns, as
                ' Int32.MinValue does for the integer ones.
                If (x_savingproduct.Product = Decimal.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("Product"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("Product"), DbType.Decimal, x_savingproduct.Product)
                End If
            End If
            If x_savingproduct.ZoneFlag IsNot Nothing Then
                If (x_savingproduct.ZoneFlag = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("ZoneFlag"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("ZoneFlag"), DbType.Int32, x_savingproduct.ZoneFlag)
                End If
            End If
            ' The boolean flags have no sentinel, so Update can set them to True or False but
            ' cannot set them back to NULL.
            If x_savingproduct.PostedFlag IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("PostedFlag"), DbType.Boolean, x_savingproduct.PostedFlag)
            End If
            If x_savingproduct.DoPostInterest IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("DoPostInterest"), DbType.Boolean, x_savingproduct.DoPostInterest)
            End If
            If x_savingproduct.InterestAmount IsNot Nothing Then
                If (x_savingproduct.InterestAmount = Decimal.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_savingproduct.InterestAmount)
                End If
            End If
            If x_savingproduct.InterestRate IsNot Nothing Then
                If (x_savingproduct.InterestRate = Decimal.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("InterestRate"), DbType.Decimal, x_savingproduct.InterestRate)
                End If
            End If
            If x_savingproduct.LastInterestCreditDate IsNot Nothing Then
                If (x_savingproduct.LastInterestCreditDate = DateTime.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastInterestCreditDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastInterestCreditDate"), DbType.DateTime, x_savingproduct.LastInterestCreditDate)
                End If
            End If
            If x_savingproduct.CreatedBy IsNot Nothing Then
                If (x_savingproduct.CreatedBy = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_savingproduct.CreatedBy)
                End If
            End If
            If x_savingproduct.CreatedOn IsNot Nothing Then
                If (x_savingproduct.CreatedOn = DateTime.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_savingproduct.CreatedOn)
                End If
            End If
            If x_savingproduct.LastModifiedBy IsNot Nothing Then
                If (x_savingproduct.LastModifiedBy = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_savingproduct.LastModifiedBy)
                End If
            End If
            If x_savingproduct.LastModifiedOn IsNot Nothing Then
                If (x_savingproduct.LastModifiedOn = DateTime.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_savingproduct.LastModifiedOn)
                End If
            End If
            If x_savingproduct.EnteredBy IsNot Nothing Then
                If (x_savingproduct.EnteredBy = Int32.MinValue) Then
                    db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_savingproduct.EnteredBy)
                End If
            End If
            ' remarks also has no sentinel: an empty string is stored as empty text, and Update
            ' never writes NULL to this column.
            If x_savingproduct.remarks IsNot Nothing Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("remarks"), DbType.String, x_savingproduct.remarks)
            End If
            ' The key parameter is bound only in key mode; in criteria mode the WHERE text has no
            ' key placeholder, so binding it would leave an extra unused parameter.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("SavingProductId"), DbType.Int32, x_savingproduct.SavingProductId)
            End If
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected-row count, which is 1 for a key match
                    ' that exists, 0 for a missing key, and any count under criteria.
                    Return db.ExecuteNonQuery(sqlCmd)
                Else
                    Return db.ExecuteNonQuery(sqlCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this method opened itself is closed; a caller's
                ' transactional connection stays open.
                If transaction Is Nothing Then
                    If Not sqlCmd.Connection Is Nothing Then
                        If sqlCmd.Connection.State = ConnectionState.Open Then
                            sqlCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"
        ''' <summary>
        ''' Delete Methods using default connectionstring
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be deleted.</param>
        Public Shared Function Delete(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct) As Integer
            ' Key-mode delete: the model must not be Nothing, because the worker reads its
            ' SavingProductId to bind the key.
            Return Delete(x_savingproduct, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete Methods using default connectionstring, dbtransaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be deleted.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Delete(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Key-mode delete inside the caller's transaction, which can still roll it back.
            Return Delete(x_savingproduct, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete Methods using custom connectionstring, dbtransaction object
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be deleted.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Delete(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-mode delete on the named database within the caller's transaction.
            Return Delete(x_savingproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete Methods using default connectionstring
        ''' </summary>
        ''' <param name="criteria">SQL Criteria string.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The criteria-only overloads pass Nothing as the model, so criteria must be
            ' non-empty: an empty string would send the worker to the key path, which reads
            ' SavingProductId from that Nothing model.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Delete Methods using custom connectionstring
        ''' </summary>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria delete against the named database; every row the criteria selects is
            ' removed.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Delete Methods using default connectionstring, dbtransaction object
        ''' </summary>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            ' Criteria delete inside the caller's transaction, using the default connection
            ' string.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Delete Methods using custom connectionstring, dbtransaction object and SQL criteria string
        ''' </summary>
        ''' <param name="x_savingproduct">Model to be deleted.</param>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="transaction">Database Transaction to be used for database operation.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function Delete(ByVal x_savingproduct As Pelravia.Bank.Model.x_SavingProduct, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full delete worker: it removes either the row matching the model's key or every row
            ' matching the criteria, and returns how many rows were deleted.
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCmd As DbCommand
            Dim sbSqlQuery As New StringBuilder
            ' AppendFormat with an empty argument array copies the literal unchanged, since the
            ' text has no format items.
            sbSqlQuery.AppendFormat("delete from x_SavingProduct", New Object() {})
            ' An empty criteria always produces a key-based WHERE, so the worker never builds a
            ' DELETE without a WHERE clause.
            If String.IsNullOrEmpty(criteria) Then
                sbSqlQuery.AppendFormat(" where SavingProductId =  {0}", db.BuildParameterName("SavingProductId"))
            Else
                sbSqlQuery.AppendFormat(" where {0}", criteria)
            End If
            sqlCmd = db.GetSqlStringCommand(sbSqlQuery.ToString())
            ' This key binding reads the model's SavingProductId, so key mode needs a non-Nothing
            ' model.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCmd, db.BuildParameterName("SavingProductId"), DbType.Int32, x_savingproduct.SavingProductId)
            End If
            Try
                If transaction Is Nothing Then
                    ' The affected-row count is returned: 0 means no row matched, so the caller
                    ' can tell a missing key from a successful delete.
                    Return db.ExecuteNonQuery(sqlCmd)
                Else
                    Return db.ExecuteNonQuery(sqlCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The same cleanup rule as the other writers: close only a connection this method
                ' opened itself.
                If transaction Is Nothing Then
                    If Not sqlCmd.Connection Is Nothing Then
                        If sqlCmd.Connection.State = ConnectionState.Open Then
                            sqlCmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieval Methods"

        ''' <summary>
        ''' Retrieve Methods using custom connectionstring and SQL criteria string
        ''' </summary>
        ''' <param name="criteria">SQL Criteria string.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_SavingProduct)
            ' Every column is selected, which BuildList needs, since it reads each column by name.
            Dim sb_SQLQuery As New StringBuilder
            sb_SQLQuery.Append("select * from x_SavingProduct")
            ' An empty criteria returns the whole table; otherwise the text after WHERE is taken
            ' as given.
            If Not String.IsNullOrEmpty(criteria) Then
                sb_SQLQuery.Append(" where " & criteria)
            End If
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim objDataReader As DbDataReader = Nothing
            Try
                ' This ExecuteReader overload runs with no transaction, so retrieval always uses
                ' its own connection, and the result is cast to DbDataReader for BuildList.
                objDataReader = CType((db.ExecuteReader(CommandType.Text, sb_SQLQuery.ToString())), DbDataReader)
                ' The list is filled completely before the method returns, so the reader is no
                ' longer needed when Finally closes it.
                Return BuildList(objDataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed even if BuildList throws partway, and the Nothing check
                ' covers a failure inside ExecuteReader itself.
                If (Not (objDataReader) Is Nothing) Then
                    If Not objDataReader.IsClosed() Then
                        objDataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieve Methods using default connectionstring
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_SavingProduct)
            ' Empty criteria and an empty name: every row from the default database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve Methods using default connectionstring and SQL criteria string
        ''' </summary>
        ''' <param name="criteria">SQL Criteria string.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_SavingProduct)
            ' Rows matching the criteria from the default database.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve Methods using custom connectionstring, primarykey based
        ''' </summary>
        ''' <param name="savingproductid">Primary key on which single row will be returned.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used for database operation.</param>
        Public Shared Function RetrieveByKey(ByVal savingproductid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_SavingProduct
            ' Key lookup by text filter: savingproductid 42 becomes the criteria "SavingProductId
            ' = 42", giving "select * from x_SavingProduct where SavingProductId = 42".
            Dim x_savingproductList As List(Of Pelravia.Bank.Model.x_SavingProduct)
            x_savingproductList = Retrieve(String.Format("SavingProductId = {0}", savingproductid), connectionStringName)
            ' No match gives Nothing rather than an empty model; if several rows matched, only the
            ' first one read would be returned.
            If x_savingproductList.Count = 0 Then
                Return Nothing
            End If
            Return x_savingproductList(0)
        End Function

        ''' <summary>
        ''' Retrieve Methods using default connectionstring, primarykey based
        ''' </summary>
        ''' <param name="savingproductid">Primary key on which single row will be returned.</param>
        Public Shared Function RetrieveByKey(ByVal savingproductid As Integer) As Pelravia.Bank.Model.x_SavingProduct
            ' Key lookup against the default database; returns Nothing when the key is absent.
            Return RetrieveByKey(savingproductid, String.Empty)
        End Function
#End Region

#Region "Helper Methods"


        ''' <summary>
        ''' Converts the data table to a list of models whose property names equal the column names.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_SavingProduct)
            ' Builds one new model per DataTable row by reflection, copying each public property
            ' from the column of the same name, and treats DBNull as Nothing.
            Dim dr As DataRow
            Dim i As Integer
            Dim pros As PropertyInfo()
            ' A table with no rows returns Nothing, not an empty list, so callers must test for
            ' Nothing before using the result.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            Else
                Dim lst As New List(Of Pelravia.Bank.Model.x_SavingProduct)
                ' This first instance exists only to read the property list once; a fresh instance
                ' is made for each row below.
                Dim obj As New Pelravia.Bank.Model.x_SavingProduct
                pros = obj.GetType().GetProperties()
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    ' A new object per row keeps list entries separate; reusing one would add the
                    ' same reference again and again.
                    obj = New Pelravia.Bank.Model.x_SavingProduct
                    For Each pro As PropertyInfo In pros
                        ' Every public property of the model must have a column of the same name
                        ' in the table, or the DataRow indexer throws for the missing column.
                        If dr(pro.Name) Is DBNull.Value Then
                            pro.SetValue(obj, Nothing, Nothing)
                        Else
                            ' The raw column value is set directly, so each column's runtime type
                            ' must be assignable to its property's type, or SetValue throws.
                            pro.SetValue(obj, dr(pro.Name), Nothing)
                        End If
                    Next
                    lst.Add(obj)
                Next
                obj = Nothing
                pros = Nothing
                Return lst
            End If
        End Function

        ''' <summary>
        ''' Converts the list to data table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_savingproductList As List(Of Pelravia.Bank.Model.x_SavingProduct)) As DataTable
            ' Builds a DataTable with one column per public model property and one row per list
            ' item, with Nothing values written as DBNull.
            Dim dt As DataTable
            Dim dr As DataRow
            Dim i As Integer
            Dim pros As PropertyInfo()
            Dim value As Object
            ' An empty list returns Nothing rather than a table with columns and no rows.
            If (x_savingproductList.Count = 0) Then
                Return Nothing
            Else
                ' Columns come from the first item's runtime type, and their order follows
                ' GetProperties, which is not guaranteed to match declaration order.
                pros = x_savingproductList(0).GetType().GetProperties()
                dt = New DataTable
                For i = 0 To pros.Length - 1
                    Dim pro As PropertyInfo
                    pro = pros(i)
                    ' DataColumn does not accept Nullable types, so the inner type is taken from
                    ' the type name: "System.Nullable`1[System.Int32]" is cut from the "[" and
                    ' stripped of brackets to "System.Int32", then resolved case-insensitively
                    ' with throwOnError False.
                    If (pro.PropertyType.IsGenericType()) Then
                        dt.Columns.Add(New DataColumn(pro.Name, Type.GetType(pro.PropertyType.ToString().Substring(pro.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic properties, such as String, use their own type as the column
                        ' type.
                        dt.Columns.Add(New DataColumn(pro.Name, pro.PropertyType))
                    End If
                Next
                ' Each list item becomes one row whose values are read through the same property
                ' array that defined the columns, so names and types line up.
                For i = 0 To x_savingproductList.Count - 1
                    Dim x_savingproduct As Pelravia.Bank.Model.x_SavingProduct
                    x_savingproduct = x_savingproductList(i)
                    dr = dt.NewRow()
                    For j As Integer = 0 To pros.Length - 1
                        value = pros(j).GetValue(x_savingproduct, Nothing)
                        ' DataRow cells hold DBNull for missing values, so a Nothing property
                        ' becomes DBNull.Value.
                        If value Is Nothing Then
                            dr(pros(j).Name) = DBNull.Value
                        Else
                            dr(pros(j).Name) = value
                        End If
                    Next
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                pros = Nothing
                Return dt
            End If
        End Function

        ''' <summary>
        ''' Private function used to build list of objects with fetched data
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_SavingProduct)
            ' Turns every row left in the reader into a model, in read order; with no rows it
            ' returns an empty list, never Nothing.
            Dim x_savingproductList As New List(Of Pelravia.Bank.Model.x_SavingProduct)
            Dim x_savingproduct As Pelravia.Bank.Model.x_SavingProduct
            ' Read advances one row each pass and returns False at the end, so the loop runs once
            ' per result row.
            Do While dataReader.Read()
                x_savingproduct = New Pelravia.Bank.Model.x_SavingProduct()
                ' A NULL column is skipped and its property keeps the new model's default; a
                ' fetched model passed straight to Update then leaves those columns unchanged.
                If Not IsDBNull(dataReader("SavingProductId")) Then
                    x_savingproduct.SavingProductId = CInt(dataReader("SavingProductId"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    x_savingproduct.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_savingproduct.AccountId = CInt(dataReader("AccountId"))
                End If
                If Not IsDBNull(dataReader("FromDate")) Then
                    ' CDate converts the column value to a date; dates read back as
                    ' DateTime.MinValue would be written as NULL by Insert and Update.
                    x_savingproduct.FromDate = CDate(dataReader("FromDate"))
                End If
                If Not IsDBNull(dataReader("ToDate")) Then
                    x_savingproduct.ToDate = CDate(dataReader("ToDate"))
                End If
                If Not IsDBNull(dataReader("Product")) Then
                    ' CDec fills the decimal properties; a stored Decimal.MinValue read back here
                    ' would clear the column if the model were passed to Update.
                    x_savingproduct.Product = CDec(dataReader("Product"))
                End If
                If Not IsDBNull(dataReader("ZoneFlag")) Then
                    x_savingproduct.ZoneFlag = CInt(dataReader("ZoneFlag"))
                End If
                If Not IsDBNull(dataReader("PostedFlag")) Then
                    ' CBool converts the flag column; only a non-NULL value gives the flag a True
                    ' or False value.
                    x_savingproduct.PostedFlag = CBool(dataReader("PostedFlag"))
                End If
                If Not IsDBNull(dataReader("DoPostInterest")) Then
                    x_savingproduct.DoPostInterest = CBool(dataReader("DoPostInterest"))
                End If
                If Not IsDBNull(dataReader("InterestAmount")) Then
                    x_savingproduct.InterestAmount = CDec(dataReader("InterestAmount"))
                End If
                If Not IsDBNull(dataReader("InterestRate")) Then
                    x_savingproduct.InterestRate = CDec(dataReader("InterestRate"))
                End If
                If Not IsDBNull(dataReader("LastInterestCreditDate")) Then
                    x_savingproduct.LastInterestCreditDate = CDate(dataReader("LastInterestCreditDate"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_savingproduct.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_savingproduct.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_savingproduct.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_savingproduct.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    x_savingproduct.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If Not IsDBNull(dataReader("remarks")) Then
                    ' CStr copies remarks as text; an empty stored string comes back as an empty
                    ' string, not as Nothing.
                    x_savingproduct.remarks = CStr(dataReader("remarks"))
                End If
                x_savingproductList.Add(x_savingproduct)
            Loop
            ' The caller receives the finished list after the reader has been drained; Retrieve
            ' closes the reader afterwards.
            Return x_savingproductList
        End Function


#End Region

    End Class
End Namespace
