#Region " Namespace Imports "

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the c_LoanProduct table for the c_LoanProduct model through an
    ''' Enterprise Library Database, with the SQL text built at run time. Each operation has thin
    ''' overloads that fill in a missing transaction, criteria or connection name and forward to one
    ''' full overload, where an empty connection name falls back to
    ''' ConfigManager.ConnectionStringName. Insert writes every column and returns the generated
    ''' key, Update sets only the properties that are not Nothing, and Delete and Update target
    ''' either the object's LoanProductId or a caller-supplied where-clause text. Retrieve results
    ''' pass through BuildList, and two reflection helpers convert between model lists and
    ''' DataTables. When a transaction is supplied, commands join it and its connection is left
    ''' open; otherwise the connection is closed after each call.
    ''' </summary>
    Public Class c_LoanProductDalc

        ''' <summary>
        ''' Inserts on the default connection with no transaction; the generated LoanProductId is
        ''' written into a local variable and then dropped, so callers that need the new key must
        ''' use a ByRef overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct)
            Dim LoanProductId As Integer = 0
            Insert(c_loanproduct, Nothing, String.Empty, LoanProductId)
        End Sub

        ''' <summary>
        ''' Inserts against the named connection string with no transaction; an empty name is
        ''' resolved to the configured default by the full overload.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal connectionStringName As String)
            Dim LoanProductId As Integer = 0
            Insert(c_loanproduct, Nothing, connectionStringName, LoanProductId)
        End Sub

        ''' <summary>
        ''' Same as the default insert, but the identity produced by the database is handed back
        ''' through the ByRef LoanProductId argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByRef LoanProductId As Integer)
            Insert(c_loanproduct, Nothing, String.Empty, LoanProductId)
        End Sub

        ''' <summary>
        ''' Named connection plus ByRef identity; this is the usual choice when the caller needs the
        ''' key and works outside a transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal connectionStringName As String, ByRef LoanProductId As Integer)
            Insert(c_loanproduct, Nothing, connectionStringName, LoanProductId)
        End Sub

        ''' <summary>
        ''' Runs the insert on the caller's transaction and returns the new key; committing or
        ''' rolling back stays with the caller, and the connection is left open for its later
        ''' commands.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction, ByRef LoanProductId As Integer)
            Insert(c_loanproduct, transaction, String.Empty, LoanProductId)
        End Sub

        ''' <summary>
        ''' Transactional insert on a named connection whose generated key is not needed by the
        ''' caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LoanProductId As Integer = 0
            Insert(c_loanproduct, transaction, connectionStringName, LoanProductId)
        End Sub

        ''' <summary>
        ''' Transactional insert on the default connection; the key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction)
            Dim LoanProductId As Integer = 0
            Insert(c_loanproduct, transaction, String.Empty, LoanProductId)
        End Sub

        ''' <summary>
        ''' Full insert that every other Insert overload reaches. LoanProductId is not in the column
        ''' list, so the key comes from the table's identity and is returned through the ByRef
        ''' argument. The transaction argument decides both which connection runs the command and
        ''' whether that connection is closed at the end.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanProductId As Integer)
            Dim db As Database
            ' Nothing and String.Empty both select ConfigManager.ConnectionStringName, which is
            ' why the short overloads can simply pass String.Empty.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim sql As StringBuilder = New StringBuilder()
            Dim value As Object
            ' The column list here, the placeholder list below and the parameters added further
            ' down must agree name for name; adding a column means changing all three places.
            sql.Append("insert into c_LoanProduct(")
            sql.Append("[AccountId], [ActualProduct], [ExcessProduct], [InterestAmount], [PenalInterestAmount], [FromDate], [ToDate], [PostedFlag], [PassFlag], [Receivable], [CurrentInterest], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [InterestRate], [PenalInterestRate], [doPostInterest], [AfterExpiryProduct], [AfterExpiryInterestAmount], [CalculationFromDate], [CalculationToDate]")
            sql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for example @AccountId on
            ' SQL Server); the same call is used when adding each parameter, so placeholder and
            ' parameter names always match.
            sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ActualProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ExcessProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PenalInterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PostedFlag"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Receivable"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CurrentInterest"))
            sql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("doPostInterest"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AfterExpiryProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AfterExpiryInterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CalculationFromDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CalculationToDate"))
            sql.Append(")")
            ' Running select scope_identity() in the same batch makes ExecuteScalar return the
            ' identity created by this insert in this scope, not one from another statement or
            ' session.
            sql.Append(" select scope_identity()")
            ' The command is created before parameters are attached; each AddInParameter call
            ' below binds one placeholder from the values clause.
            sqlCommand = db.GetSqlStringCommand(sql.ToString())
            ' For integer, decimal and flag fields only Nothing becomes NULL; an Integer.MinValue
            ' or Decimal.MinValue is written as that number, unlike Update, which treats those
            ' values as a request for NULL.
            If c_loanproduct.AccountId IsNot Nothing Then
                value = c_loanproduct.AccountId
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, value)
            If c_loanproduct.ActualProduct IsNot Nothing Then
                value = c_loanproduct.ActualProduct
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ActualProduct"), DbType.Decimal, value)
            If c_loanproduct.ExcessProduct IsNot Nothing Then
                value = c_loanproduct.ExcessProduct
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ExcessProduct"), DbType.Decimal, value)
            If c_loanproduct.InterestAmount IsNot Nothing Then
                value = c_loanproduct.InterestAmount
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, value)
            If c_loanproduct.PenalInterestAmount IsNot Nothing Then
                value = c_loanproduct.PenalInterestAmount
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, value)
            ' Dates count DateTime.MinValue as empty as well: a FromDate of DateTime.MinValue is
            ' sent as DBNull, exactly like a FromDate of Nothing.
            If c_loanproduct.FromDate IsNot Nothing AndAlso c_loanproduct.FromDate.Value <> DateTime.MinValue Then
                value = c_loanproduct.FromDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, value)
            If c_loanproduct.ToDate IsNot Nothing AndAlso c_loanproduct.ToDate.Value <> DateTime.MinValue Then
                value = c_loanproduct.ToDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, value)
            ' Flags have no sentinel value, so PostedFlag becomes NULL only when the property is
            ' Nothing; False is written as False.
            If c_loanproduct.PostedFlag IsNot Nothing Then
                value = c_loanproduct.PostedFlag
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, value)
            If c_loanproduct.PassFlag IsNot Nothing Then
                value = c_loanproduct.PassFlag
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, value)
            If c_loanproduct.Receivable IsNot Nothing Then
                value = c_loanproduct.Receivable
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("Receivable"), DbType.Int32, value)
            If c_loanproduct.CurrentInterest IsNot Nothing Then
                value = c_loanproduct.CurrentInterest
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, value)
            If c_loanproduct.EnteredBy IsNot Nothing Then
                value = c_loanproduct.EnteredBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, value)
            If c_loanproduct.PassedBy IsNot Nothing Then
                value = c_loanproduct.PassedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, value)
            If c_loanproduct.CreatedBy IsNot Nothing Then
                value = c_loanproduct.CreatedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
            ' CreatedOn and LastModifiedOn are taken from the object as given; no timestamp or
            ' user is filled in here, so the caller must set them before inserting.
            If c_loanproduct.CreatedOn IsNot Nothing AndAlso c_loanproduct.CreatedOn.Value <> DateTime.MinValue Then
                value = c_loanproduct.CreatedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
            If c_loanproduct.LastModifiedBy IsNot Nothing Then
                value = c_loanproduct.LastModifiedBy
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
            If c_loanproduct.LastModifiedOn IsNot Nothing AndAlso c_loanproduct.LastModifiedOn.Value <> DateTime.MinValue Then
                value = c_loanproduct.LastModifiedOn
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
            If c_loanproduct.InterestRate IsNot Nothing Then
                value = c_loanproduct.InterestRate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, value)
            If c_loanproduct.PenalInterestRate IsNot Nothing Then
                value = c_loanproduct.PenalInterestRate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, value)
            If c_loanproduct.doPostInterest IsNot Nothing Then
                value = c_loanproduct.doPostInterest
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("doPostInterest"), DbType.Boolean, value)
            If c_loanproduct.AfterExpiryProduct IsNot Nothing Then
                value = c_loanproduct.AfterExpiryProduct
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, value)
            If c_loanproduct.AfterExpiryInterestAmount IsNot Nothing Then
                value = c_loanproduct.AfterExpiryInterestAmount
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, value)
            If c_loanproduct.CalculationFromDate IsNot Nothing AndAlso c_loanproduct.CalculationFromDate.Value <> DateTime.MinValue Then
                value = c_loanproduct.CalculationFromDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, value)
            If c_loanproduct.CalculationToDate IsNot Nothing AndAlso c_loanproduct.CalculationToDate.Value <> DateTime.MinValue Then
                value = c_loanproduct.CalculationToDate
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, value)
            ' Without a transaction the Database object supplies its own connection; with one, the
            ' command runs on the transaction's connection so it commits or rolls back together
            ' with the caller's other work.
            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the scope_identity value as an Object, and assigning
                    ' it to the Integer argument converts it implicitly; a value that cannot be
                    ' converted raises an exception at this point, after the row is already
                    ' written.
                    LoanProductId = db.ExecuteScalar(sqlCommand)
                Else
                    LoanProductId = db.ExecuteScalar(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed: a caller's
                ' transaction owns its connection, and closing it here would break the caller's
                ' later commands and its commit.
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Updates the row whose LoanProductId matches the object's key, on the default connection
        ''' with no transaction, and returns the number of rows changed.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct) As Integer
            Return Update(c_loanproduct, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction) As Integer
            Return Update(c_loanproduct, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction on a named connection.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_loanproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates every row matching the criteria text instead of the object's key; the text
        ''' follows where as written, and the object's LoanProductId is then ignored.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal criteria As String) As Integer
            Return Update(c_loanproduct, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria-based update on a named connection without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_loanproduct, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_loanproduct, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full update that every other Update overload reaches. The SET list contains only
        ''' properties that are not Nothing, so Nothing means leave the column unchanged, while a
        ''' MinValue sentinel on a set property means write NULL. It returns the row count from
        ''' ExecuteNonQuery, or 0 without touching the database when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sql As StringBuilder = New StringBuilder()
            Dim sqlCommand As DbCommand
            ' A comma is added only once the builder already holds an assignment, which avoids a
            ' leading comma without knowing in advance which fields are set.
            If c_loanproduct.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_loanproduct.ActualProduct IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("ActualProduct = {0}", db.BuildParameterName("ActualProduct"))
            End If
            If c_loanproduct.ExcessProduct IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("ExcessProduct = {0}", db.BuildParameterName("ExcessProduct"))
            End If
            If c_loanproduct.InterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If
            If c_loanproduct.PenalInterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("PenalInterestAmount = {0}", db.BuildParameterName("PenalInterestAmount"))
            End If
            ' Unlike Insert, a FromDate equal to DateTime.MinValue is still put in the SET list
            ' here; the parameter step below turns it into NULL, which clears the column.
            If c_loanproduct.FromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If
            If c_loanproduct.ToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If
            ' Flags join the SET list whenever they are not Nothing, and both True and False are
            ' written.
            If c_loanproduct.PostedFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("PostedFlag = {0}", db.BuildParameterName("PostedFlag"))
            End If
            If c_loanproduct.PassFlag IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
            End If
            If c_loanproduct.Receivable IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("Receivable = {0}", db.BuildParameterName("Receivable"))
            End If
            If c_loanproduct.CurrentInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CurrentInterest = {0}", db.BuildParameterName("CurrentInterest"))
            End If
            If c_loanproduct.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If c_loanproduct.PassedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If c_loanproduct.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_loanproduct.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_loanproduct.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_loanproduct.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If c_loanproduct.InterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            If c_loanproduct.PenalInterestRate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("PenalInterestRate = {0}", db.BuildParameterName("PenalInterestRate"))
            End If
            If c_loanproduct.doPostInterest IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("doPostInterest = {0}", db.BuildParameterName("doPostInterest"))
            End If
            If c_loanproduct.AfterExpiryProduct IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("AfterExpiryProduct = {0}", db.BuildParameterName("AfterExpiryProduct"))
            End If
            If c_loanproduct.AfterExpiryInterestAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("AfterExpiryInterestAmount = {0}", db.BuildParameterName("AfterExpiryInterestAmount"))
            End If
            If c_loanproduct.CalculationFromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CalculationFromDate = {0}", db.BuildParameterName("CalculationFromDate"))
            End If
            If c_loanproduct.CalculationToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then sql.Append(", ")
                sql.AppendFormat("CalculationToDate = {0}", db.BuildParameterName("CalculationToDate"))
            End If
            ' With no property set there is no SET list to run, so the method returns 0 at once,
            ' even when criteria was supplied and rows would have matched.
            If sql.Length = 0 Then Return 0
            ' The default where-clause binds the object's key as a parameter; a non-empty criteria
            ' replaces it entirely and is used as plain SQL text.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat("  where  LoanProductId = {0}", db.BuildParameterName("LoanProductId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            ' The update prefix is inserted at position 0 only now, because the emptiness checks
            ' above depend on the builder holding nothing but SET assignments. Example: AccountId
            ' = 7 and ActualProduct = Decimal.MinValue, all other fields Nothing, no criteria,
            ' gives update c_LoanProduct set AccountId = @AccountId, ActualProduct =
            ' @ActualProduct  where  LoanProductId = @LoanProductId.
            sql.Insert(0, "update c_LoanProduct set ")
            sqlCommand = db.GetSqlStringCommand(sql.ToString())

            ' Parameters are added under exactly the same Nothing tests as the SET list, so each
            ' placeholder gets one parameter and no extra one appears; changing a test in only one
            ' place leaves the statement and its parameters out of step.
            If c_loanproduct.AccountId IsNot Nothing Then
                ' Integer.MinValue is the sentinel for NULL in integer columns; in the example
                ' above, ActualProduct = Decimal.MinValue is bound as DBNull, so that column is
                ' cleared while AccountId is set to 7.
                If c_loanproduct.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_loanproduct.AccountId)
                End If
            End If
            If c_loanproduct.ActualProduct IsNot Nothing Then
                If c_loanproduct.ActualProduct.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ActualProduct"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ActualProduct"), DbType.Decimal, c_loanproduct.ActualProduct)
                End If
            End If
            If c_loanproduct.ExcessProduct IsNot Nothing Then
                If c_loanproduct.ExcessProduct.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ExcessProduct"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ExcessProduct"), DbType.Decimal, c_loanproduct.ExcessProduct)
                End If
            End If
            If c_loanproduct.InterestAmount IsNot Nothing Then
                If c_loanproduct.InterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, c_loanproduct.InterestAmount)
                End If
            End If
            If c_loanproduct.PenalInterestAmount IsNot Nothing Then
                If c_loanproduct.PenalInterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, c_loanproduct.PenalInterestAmount)
                End If
            End If
            ' DateTime.MinValue is the date sentinel: a set date of that value clears the column,
            ' and any other date is written as given.
            If c_loanproduct.FromDate IsNot Nothing Then
                If c_loanproduct.FromDate.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("FromDate"), DbType.DateTime, c_loanproduct.FromDate)
                End If
            End If
            If c_loanproduct.ToDate IsNot Nothing Then
                If c_loanproduct.ToDate.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ToDate"), DbType.DateTime, c_loanproduct.ToDate)
                End If
            End If
            ' Flags have no sentinel, so Update can set them to True or False but can never clear
            ' them to NULL.
            If c_loanproduct.PostedFlag IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PostedFlag"), DbType.Boolean, c_loanproduct.PostedFlag)
            End If
            If c_loanproduct.PassFlag IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("PassFlag"), DbType.Boolean, c_loanproduct.PassFlag)
            End If
            If c_loanproduct.Receivable IsNot Nothing Then
                If c_loanproduct.Receivable.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Receivable"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("Receivable"), DbType.Int32, c_loanproduct.Receivable)
                End If
            End If
            If c_loanproduct.CurrentInterest IsNot Nothing Then
                If c_loanproduct.CurrentInterest.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, c_loanproduct.CurrentInterest)
                End If
            End If
            If c_loanproduct.EnteredBy IsNot Nothing Then
                If c_loanproduct.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, c_loanproduct.EnteredBy)
                End If
            End If
            If c_loanproduct.PassedBy IsNot Nothing Then
                If c_loanproduct.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PassedBy"), DbType.Int32, c_loanproduct.PassedBy)
                End If
            End If
            If c_loanproduct.CreatedBy IsNot Nothing Then
                If c_loanproduct.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_loanproduct.CreatedBy)
                End If
            End If
            If c_loanproduct.CreatedOn IsNot Nothing Then
                If c_loanproduct.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_loanproduct.CreatedOn)
                End If
            End If
            If c_loanproduct.LastModifiedBy IsNot Nothing Then
                If c_loanproduct.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loanproduct.LastModifiedBy)
                End If
            End If
            If c_loanproduct.LastModifiedOn IsNot Nothing Then
                If c_loanproduct.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loanproduct.LastModifiedOn)
                End If
            End If
            If c_loanproduct.InterestRate IsNot Nothing Then
                If c_loanproduct.InterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, c_loanproduct.InterestRate)
                End If
            End If
            If c_loanproduct.PenalInterestRate IsNot Nothing Then
                If c_loanproduct.PenalInterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, c_loanproduct.PenalInterestRate)
                End If
            End If
            If c_loanproduct.doPostInterest IsNot Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("doPostInterest"), DbType.Boolean, c_loanproduct.doPostInterest)
            End If
            If c_loanproduct.AfterExpiryProduct IsNot Nothing Then
                If c_loanproduct.AfterExpiryProduct.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, c_loanproduct.AfterExpiryProduct)
                End If
            End If
            If c_loanproduct.AfterExpiryInterestAmount IsNot Nothing Then
                If c_loanproduct.AfterExpiryInterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, c_loanproduct.AfterExpiryInterestAmount)
                End If
            End If
            If c_loanproduct.CalculationFromDate IsNot Nothing Then
                If c_loanproduct.CalculationFromDate.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, c_loanproduct.CalculationFromDate)
                End If
            End If
            If c_loanproduct.CalculationToDate IsNot Nothing Then
                If c_loanproduct.CalculationToDate.Value = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CalculationToDate"), DbType.DateTime, c_loanproduct.CalculationToDate)
                End If
            End If
            ' The key parameter is added only on the default where path, matching the placeholder
            ' appended there; with criteria there is no placeholder for it to fill.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LoanProductId"), DbType.Int32, c_loanproduct.LoanProductId)
            End If
            Dim rowsAffected As Integer
            Try
                ' Same connection rule as Insert: the caller's transaction connection is used when
                ' given, otherwise the Database object supplies one.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' A supplied transaction keeps its connection open for the caller; only a
                ' connection this call used by itself is closed.
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
            ' This is the provider's affected-row count: 1 or 0 for a key update, any number for a
            ' criteria update, and 0 when nothing matched.
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes the row whose LoanProductId equals the object's key, on the default connection;
        ''' the object must not be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct) As Integer
            Return Delete(c_loanproduct, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_loanproduct, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction on a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_loanproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes every row matching the criteria text and passes Nothing for the model, so the
        ''' criteria must not be empty: an empty string sends the full overload down the key branch,
        ''' where reading LoanProductId from Nothing throws a NullReferenceException.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Criteria-based delete on a named connection; the same non-empty criteria rule applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction; the same non-empty criteria rule
        ''' applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full delete that every other Delete overload reaches. It removes the row with the
        ''' object's key or all rows matching the criteria text, and returns the affected-row count.
        ''' </summary>
        Public Shared Function Delete(ByVal c_loanproduct As Pelravia.Bank.Model.c_LoanProduct, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sql As StringBuilder = New StringBuilder()
            Dim sqlCommand As DbCommand
            ' Without criteria this becomes delete from c_LoanProduct where LoanProductId =
            ' @LoanProductId; with criteria such as AccountId = 3 it becomes delete from
            ' c_LoanProduct where AccountId = 3, which can remove many rows.
            sql.AppendFormat("delete from c_LoanProduct")
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where LoanProductId =  {0}", db.BuildParameterName("LoanProductId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = db.GetSqlStringCommand(sql.ToString())
            ' The key parameter is bound only on the key path, mirroring the placeholder added
            ' above; this is the only place the model object is read.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LoanProductId"), DbType.Int32, c_loanproduct.LoanProductId)
            End If
            Dim rowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, a caller's transaction keeps its connection open;
                ' otherwise the connection is closed here.
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End Try
            ' The count says how many rows the statement removed; 0 means nothing matched the key
            ' or criteria.
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Runs select * from c_LoanProduct and appends the criteria after where as written; an
        ''' empty criteria returns every row of the table. Always runs outside any transaction.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)
            Dim sqlQuery As String = "select * from c_LoanProduct"
            If Not String.IsNullOrEmpty(criteria) Then sqlQuery = sqlQuery & " where " & criteria
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' BuildList reads every row before Return completes, and only then does Finally
                ' close the reader, so the returned list holds plain objects and no longer depends
                ' on the reader.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The Nothing and IsClosed checks let Finally run both when ExecuteReader failed
                ' before assigning the reader and when BuildList finished normally.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Returns every row from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Returns rows matching the criteria text from the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into criteria text, so 42 gives select * from c_LoanProduct
        ''' where LoanProductId = 42, and returns the first row found or Nothing when no row
        ''' matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loanproductid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.c_LoanProduct
            Dim c_loanproductList As List(Of Pelravia.Bank.Model.c_LoanProduct) = Retrieve(String.Format("LoanProductId = {0}", loanproductid), connectionStringName)
            If c_loanproductList.Count = 0 Then
                Return Nothing
            Else
                Return c_loanproductList(0)
            End If
        End Function
        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal loanproductid As Integer) As Pelravia.Bank.Model.c_LoanProduct
            Return RetrieveByKey(loanproductid, String.Empty)
        End Function
        ''' <summary>
        ''' Turns each reader row into a new model object by column name; every column named here
        ''' must exist in the result set, which holds for the select * that Retrieve runs. The list
        ''' follows the reader's row order and is empty when there are no rows.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)
            Dim c_loanproductList As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct) = New System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)()
            While dataReader.Read()
                Dim c_loanproduct As Pelravia.Bank.Model.c_LoanProduct = New Pelravia.Bank.Model.c_LoanProduct()
                ' A DBNull column is skipped, leaving that property at the value a new object
                ' starts with; other values are assigned as Object and converted implicitly to the
                ' property type.
                If Not IsDBNull(dataReader("LoanProductId")) Then c_loanproduct.LoanProductId = dataReader("LoanProductId")
                If Not IsDBNull(dataReader("AccountId")) Then c_loanproduct.AccountId = dataReader("AccountId")
                If Not IsDBNull(dataReader("ActualProduct")) Then c_loanproduct.ActualProduct = dataReader("ActualProduct")
                If Not IsDBNull(dataReader("ExcessProduct")) Then c_loanproduct.ExcessProduct = dataReader("ExcessProduct")
                If Not IsDBNull(dataReader("InterestAmount")) Then c_loanproduct.InterestAmount = dataReader("InterestAmount")
                If Not IsDBNull(dataReader("PenalInterestAmount")) Then c_loanproduct.PenalInterestAmount = dataReader("PenalInterestAmount")
                If Not IsDBNull(dataReader("FromDate")) Then c_loanproduct.FromDate = dataReader("FromDate")
                If Not IsDBNull(dataReader("ToDate")) Then c_loanproduct.ToDate = dataReader("ToDate")
                If Not IsDBNull(dataReader("PostedFlag")) Then c_loanproduct.PostedFlag = dataReader("PostedFlag")
                If Not IsDBNull(dataReader("PassFlag")) Then c_loanproduct.PassFlag = dataReader("PassFlag")
                If Not IsDBNull(dataReader("Receivable")) Then c_loanproduct.Receivable = dataReader("Receivable")
                If Not IsDBNull(dataReader("CurrentInterest")) Then c_loanproduct.CurrentInterest = dataReader("CurrentInterest")
                If Not IsDBNull(dataReader("EnteredBy")) Then c_loanproduct.EnteredBy = dataReader("EnteredBy")
                If Not IsDBNull(dataReader("PassedBy")) Then c_loanproduct.PassedBy = dataReader("PassedBy")
                If Not IsDBNull(dataReader("CreatedBy")) Then c_loanproduct.CreatedBy = dataReader("CreatedBy")
                If Not IsDBNull(dataReader("CreatedOn")) Then c_loanproduct.CreatedOn = dataReader("CreatedOn")
                If Not IsDBNull(dataReader("LastModifiedBy")) Then c_loanproduct.LastModifiedBy = dataReader("LastModifiedBy")
                If Not IsDBNull(dataReader("LastModifiedOn")) Then c_loanproduct.LastModifiedOn = dataReader("LastModifiedOn")
                If Not IsDBNull(dataReader("InterestRate")) Then c_loanproduct.InterestRate = dataReader("InterestRate")
                If Not IsDBNull(dataReader("PenalInterestRate")) Then c_loanproduct.PenalInterestRate = dataReader("PenalInterestRate")
                If Not IsDBNull(dataReader("doPostInterest")) Then c_loanproduct.doPostInterest = dataReader("doPostInterest")
                If Not IsDBNull(dataReader("AfterExpiryProduct")) Then c_loanproduct.AfterExpiryProduct = dataReader("AfterExpiryProduct")
                If Not IsDBNull(dataReader("AfterExpiryInterestAmount")) Then c_loanproduct.AfterExpiryInterestAmount = dataReader("AfterExpiryInterestAmount")
                If Not IsDBNull(dataReader("CalculationFromDate")) Then c_loanproduct.CalculationFromDate = dataReader("CalculationFromDate")
                If Not IsDBNull(dataReader("CalculationToDate")) Then c_loanproduct.CalculationToDate = dataReader("CalculationToDate")
                c_loanproductList.Add(c_loanproduct)
            End While
            Return c_loanproductList
        End Function
        ''' <summary>
        ''' Copies each DataRow into a new model by matching public property names to column names
        ''' through reflection; every property needs a same-named column in dt, otherwise the row
        ''' lookup throws. An empty table returns Nothing rather than an empty list, so callers must
        ''' check for Nothing.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim c_loanproductList As List(Of Pelravia.Bank.Model.c_LoanProduct) = New List(Of Pelravia.Bank.Model.c_LoanProduct)()
            Dim c_loanproduct As Pelravia.Bank.Model.c_LoanProduct = New Pelravia.Bank.Model.c_LoanProduct()
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim properties As PropertyInfo() = c_loanproduct.GetType().GetProperties()
            Dim row As DataRow
            For Each row In dt.Rows
                ' A fresh object is created for each row; reusing one instance would make every
                ' list entry the same object holding the last row's values.
                c_loanproduct = New Pelravia.Bank.Model.c_LoanProduct()
                For Each info As PropertyInfo In properties
                    ' DBNull cells become Nothing so that nullable properties end up empty instead
                    ' of receiving a DBNull object.
                    If row(info.Name) Is DBNull.Value Then
                        info.SetValue(c_loanproduct, Nothing, Nothing)
                    Else
                        info.SetValue(c_loanproduct, row(info.Name), Nothing)
                    End If
                Next
                c_loanproductList.Add(c_loanproduct)
            Next
            c_loanproduct = Nothing
            properties = Nothing
            Return c_loanproductList
        End Function
        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's runtime type
        ''' and one row per item, in list order; an empty list returns Nothing. Every item is read
        ''' with the first item's property list, so all items must share that type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_loanproductList As System.Collections.Generic.List(Of Pelravia.Bank.Model.c_LoanProduct)) As DataTable
            If c_loanproductList.Count = 0 Then
                Return Nothing
            End If
            Dim properties As PropertyInfo() = c_loanproductList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim count As Integer = 0
            While count < properties.Length
                Dim info As PropertyInfo = properties(count)
                ' DataColumn does not accept Nullable types, so generic property types are
                ' unwrapped from their type name: Nullable(Of Integer) prints as
                ' System.Nullable`1[System.Int32], the text from the first bracket is
                ' [System.Int32], removing brackets leaves System.Int32, and Type.GetType resolves
                ' it case-insensitively without throwing.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types, such as String, are used directly as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                count = count + 1
            End While
            Dim dr As DataRow
            count = 0
            While count < c_loanproductList.Count
                Dim c_loanproduct As Pelravia.Bank.Model.c_LoanProduct = c_loanproductList(count)
                dr = dt.NewRow()
                For Each info As PropertyInfo In properties
                    ' A property that returns Nothing is stored as DBNull, since a typed DataRow
                    ' cell does not accept Nothing.
                    If info.GetValue(c_loanproduct, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(c_loanproduct, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                count = count + 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

    End Class
End Namespace
