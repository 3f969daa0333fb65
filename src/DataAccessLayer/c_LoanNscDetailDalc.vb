Imports System.Text
Imports ZALVINIA.Bank.AdDAC
Imports System.Reflection
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared data-access methods that map c_LoanNscDetail objects to rows of the c_LoanNscDetail
    ''' table through the Enterprise Library Database API. Each operation family (Insert, Update,
    ''' Delete, Retrieve) has short overloads that only fill in defaults and forward to one full
    ''' overload. The full overload takes a transaction and a connection string name. An empty or
    ''' Nothing connection string name falls back to ConfigManager.ConnectionStringName. When a
    ''' transaction is passed, the command runs on the caller's transaction and its connection is
    ''' left open for the caller.
    ''' </summary>
    Public Class c_LoanNscDetailDalc

#Region "c_loannscdetail Insert"

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail)
            ' Forwards with no transaction and the default configured connection. The literal 0
            ' goes to the ByRef id parameter, so the generated id is written to a temporary and
            ' discarded.
            Insert(c_loannscdetail, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance in the database.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, connectionStringName As String)
            ' Same as the default overload but against the named connection; the generated id is
            ' discarded.
            Insert(c_loannscdetail, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database and returns the new id.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, ByRef LoanNscDetailId As Integer)
            ' The caller's variable receives the scope_identity value of the new row after the
            ' insert runs on the default connection.
            Insert(c_loannscdetail, Nothing, String.Empty, LoanNscDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database and returns the new id.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, connectionStringName As String, ByRef LoanNscDetailId As Integer)
            ' Named connection, no transaction; the new id is returned through the ByRef argument.
            Insert(c_loannscdetail, Nothing, connectionStringName, LoanNscDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database using transaction object.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, transaction As DbTransaction, ByRef LoanNscDetailId As Integer)
            ' Runs inside the caller's transaction on the default connection name and returns the
            ' new id through the ByRef argument.
            Insert(c_loannscdetail, transaction, String.Empty, LoanNscDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database using transaction object.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, transaction As DbTransaction, connectionStringName As String)
            ' Transaction plus named connection; the literal 0 means the new id is not returned to
            ' the caller.
            Insert(c_loannscdetail, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database using transaction object.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, transaction As DbTransaction)
            ' Transaction on the default connection name; the generated id is discarded.
            Insert(c_loannscdetail, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanNscDetail object instance into the database using transaction object.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be inserted.</param>
        Public Shared Sub Insert(c_loannscdetail As c_LoanNscDetail, transaction As DbTransaction, connectionStringName As String, ByRef LoanNscDetailId As Integer)

            ' Create the database object, passing the connection string name

            Dim sqlDb As Database


            ' An empty name selects the application-wide connection from ConfigManager. Any other
            ' value must match a configured connection string name, or CreateDatabase fails before
            ' any SQL is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                sqlDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                sqlDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Create the DbCommand object.

            Dim cmdDb As DbCommand

            ' How to set up your DbCommand to execute a sql query.
            Dim sbSql As New StringBuilder
            ' The column list and the values list below must stay in the same order.
            ' LoanNscDetailId is not inserted; its value comes back from scope_identity instead.
            sbSql.Append("insert into c_LoanNscDetail(")
            sbSql.Append("[AccountId], [NSCAmount], [CertificateNo], [DepositDate], [MaturityDate], [MaturityAmount], [LienAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sbSql.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
            ' "AccountId" becomes "@AccountId". The same call is used when adding the parameter,
            ' so the placeholder and parameter names always match.
            sbSql.AppendFormat("{0}", sqlDb.BuildParameterName("AccountId"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("NSCAmount"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("CertificateNo"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("DepositDate"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("MaturityDate"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("MaturityAmount"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("LienAmount"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("CreatedBy"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("CreatedOn"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("LastModifiedBy"))
            sbSql.AppendFormat(", {0}", sqlDb.BuildParameterName("LastModifiedOn"))
            sbSql.Append(")")

            ' The select runs in the same batch as the insert, so ExecuteScalar returns the
            ' identity value produced by this insert in this scope rather than one produced by a
            ' trigger or another session.
            sbSql.Append(" select scope_identity()")
            cmdDb = sqlDb.GetSqlStringCommand(sbSql.ToString)

            ' One variable is reused for every parameter. A property that is Nothing is sent as
            ' DBNull, so the column is stored as NULL. Unlike Update, Insert does not map MinValue
            ' sentinels to NULL; a DateTime.MinValue or Int32.MinValue is sent as an ordinary
            ' value.
            Dim objVal As Object
            If (c_loannscdetail.AccountId Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.AccountId
            End If

            ' Every placeholder in the values list gets exactly one parameter here. Adding a
            ' column to the SQL without a matching AddInParameter call leaves an undeclared
            ' parameter at execution time.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("AccountId"), DbType.Int32, objVal)

            If (c_loannscdetail.NSCAmount Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.NSCAmount
            End If

            ' Decimal amounts go through unchanged. Any precision or scale limits are applied by
            ' the database column, not here.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("NSCAmount"), DbType.Decimal, objVal)

            If (c_loannscdetail.CertificateNo Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.CertificateNo
            End If

            ' CertificateNo is a reference type, so the Nothing check applies directly without a
            ' nullable wrapper.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CertificateNo"), DbType.String, objVal)

            If (c_loannscdetail.DepositDate Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.DepositDate
            End If

            ' DepositDate is sent as DbType.DateTime; Nothing is stored as NULL.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("DepositDate"), DbType.DateTime, objVal)

            If (c_loannscdetail.MaturityDate Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.MaturityDate
            End If

            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityDate"), DbType.DateTime, objVal)

            If (c_loannscdetail.MaturityAmount Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.MaturityAmount
            End If

            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityAmount"), DbType.Decimal, objVal)

            If (c_loannscdetail.LienAmount Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.LienAmount
            End If

            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LienAmount"), DbType.Decimal, objVal)

            If (c_loannscdetail.CreatedBy Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.CreatedBy
            End If

            ' The CreatedBy and LastModifiedBy audit fields are taken from the object as given;
            ' nothing here stamps them automatically.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedBy"), DbType.Int32, objVal)

            If (c_loannscdetail.CreatedOn Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.CreatedOn
            End If

            ' CreatedOn is whatever the caller set on the object; no current time is supplied when
            ' it is Nothing, so the column gets NULL.
            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedOn"), DbType.DateTime, objVal)

            If (c_loannscdetail.LastModifiedBy Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.LastModifiedBy
            End If

            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedBy"), DbType.Int32, objVal)

            If (c_loannscdetail.LastModifiedOn Is Nothing) Then
                objVal = DBNull.Value
            Else
                objVal = c_loannscdetail.LastModifiedOn
            End If

            sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, objVal)


            ' ExecuteScalar returns the first column of the first result set, which is the
            ' scope_identity value. CInt narrows that numeric value to Integer for the ByRef id.
            Try
                If transaction Is Nothing Then
                    ' Without a transaction, Enterprise Library opens a connection for this call
                    ' itself.
                    LoanNscDetailId = CInt(sqlDb.ExecuteScalar(cmdDb))
                Else
                    ' With a transaction, the command joins the caller's transaction and
                    ' connection, so the insert is committed or rolled back with the caller's
                    ' other work.
                    LoanNscDetailId = CInt(sqlDb.ExecuteScalar(cmdDb, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection belongs to the caller and must stay open for later commands and for
                ' the commit or rollback.
                If transaction Is Nothing AndAlso (Not cmdDb.Connection Is Nothing) AndAlso (cmdDb.Connection.State = System.Data.ConnectionState.Open) Then
                    cmdDb.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region "c_loannscdetail Update"

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail]) As Integer
            ' Empty criteria makes the full overload match on the object's LoanNscDetailId. The
            ' result is the number of rows affected, or 0 when the object has no non-Nothing
            ' fields.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail], transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction on the default connection name.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail], transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based update inside the caller's transaction on a named connection.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail], criteria As String) As Integer
            ' The criteria text replaces the key match, so the object's LoanNscDetailId is ignored
            ' and every row matching the predicate gets the same column values.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail], criteria As String, connectionStringName As String) As Integer
            ' Criteria-based update against a named connection with no transaction.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        Public Shared Function Update(c_loannscdetail As [c_LoanNscDetail], criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction on the default connection
            ' name.
            Dim returnValue As Integer = 0
            returnValue = Update(c_loannscdetail, criteria, transaction, String.Empty)
            Return returnValue
        End Function


        ''' <summary>
        ''' Updates a record in the c_LoanNscDetail table.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be updated</param>
        ''' <param name="transaction">DbTransaction object.</param>
        Public Shared Function Update(ByVal c_loannscdetail As c_LoanNscDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

            ' Create the database object, passing the connection string name

            Dim sqlDb As Database


            ' Same connection selection as Insert: an empty name uses
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                sqlDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                sqlDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            ' Create the DbCommand object.

            Dim cmdDb As DbCommand

            ' The SET list is built only from properties that are not Nothing, so Nothing means
            ' "leave this column unchanged". To store NULL, a caller sets the MinValue sentinel
            ' handled further down.
            Dim sbSql As New StringBuilder

            If c_loannscdetail.AccountId IsNot Nothing Then
                ' A comma is added only when the builder already holds an assignment. For example,
                ' with only AccountId and LienAmount set, the list becomes "AccountId =
                ' @AccountId, LienAmount = @LienAmount". This test depends on the builder starting
                ' empty.
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("AccountId = {0}", sqlDb.BuildParameterName("AccountId"))
            End If
            If c_loannscdetail.NSCAmount IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("NSCAmount = {0}", sqlDb.BuildParameterName("NSCAmount"))
            End If
            ' CertificateNo joins the SET list whenever it is not Nothing, including when it is an
            ' empty string.
            If c_loannscdetail.CertificateNo IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("CertificateNo = {0}", sqlDb.BuildParameterName("CertificateNo"))
            End If
            If c_loannscdetail.DepositDate IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("DepositDate = {0}", sqlDb.BuildParameterName("DepositDate"))
            End If
            If c_loannscdetail.MaturityDate IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("MaturityDate = {0}", sqlDb.BuildParameterName("MaturityDate"))
            End If
            If c_loannscdetail.MaturityAmount IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("MaturityAmount = {0}", sqlDb.BuildParameterName("MaturityAmount"))
            End If
            If c_loannscdetail.LienAmount IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LienAmount = {0}", sqlDb.BuildParameterName("LienAmount"))
            End If
            ' Audit columns follow the same rule: they are rewritten only when the object carries
            ' a value for them.
            If c_loannscdetail.CreatedBy IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("CreatedBy = {0}", sqlDb.BuildParameterName("CreatedBy"))
            End If
            If c_loannscdetail.CreatedOn IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("CreatedOn = {0}", sqlDb.BuildParameterName("CreatedOn"))
            End If
            If c_loannscdetail.LastModifiedBy IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LastModifiedBy = {0}", sqlDb.BuildParameterName("LastModifiedBy"))
            End If
            If c_loannscdetail.LastModifiedOn IsNot Nothing Then
                If (Not [String].IsNullOrEmpty(sbSql.ToString)) Then
                    sbSql.Append(", ")
                End If
                sbSql.AppendFormat("LastModifiedOn = {0}", sqlDb.BuildParameterName("LastModifiedOn"))
            End If


            ' When every property is Nothing there is nothing to set. The method returns 0 without
            ' creating a command or opening a connection, the same result as an update that
            ' matched no rows.
            If sbSql.Length = 0 Then
                Return 0
            End If

            ' Empty criteria targets one row by primary key. Otherwise the criteria is appended
            ' verbatim as SQL text after "where", so it must be a complete predicate. No
            ' parameters are added for it, so any values must already be written inside the text.
            If [String].IsNullOrEmpty(criteria) Then
                sbSql.AppendFormat("  where  LoanNscDetailId = {0}", sqlDb.BuildParameterName("LoanNscDetailId"))
            Else
                sbSql.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted at the front only now, because the comma
            ' checks above rely on the builder containing nothing but assignments.
            sbSql.Insert(0, "update c_LoanNscDetail set ")

            cmdDb = sqlDb.GetSqlStringCommand(sbSql.ToString)


            ' Parameters are added under exactly the same Nothing checks as the SET clauses, so
            ' each placeholder has one parameter. Int32.MinValue is a sentinel for NULL: AccountId
            ' = Int32.MinValue produces "AccountId = @AccountId" with a DBNull value.
            If c_loannscdetail.AccountId IsNot Nothing Then
                If (c_loannscdetail.AccountId.Value = [Int32].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("AccountId"), DbType.Int32, c_loannscdetail.AccountId)
                End If
            End If
            If c_loannscdetail.NSCAmount IsNot Nothing Then
                ' Decimal.MinValue is the NULL sentinel for amount columns; any other decimal,
                ' including zero or a negative value, is written as is.
                If (c_loannscdetail.NSCAmount.Value = [Decimal].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("NSCAmount"), DbType.Decimal, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("NSCAmount"), DbType.Decimal, c_loannscdetail.NSCAmount)
                End If
            End If
            ' CertificateNo has no sentinel. Any non-Nothing string, including an empty one, is
            ' written as is, so this method cannot set the column to NULL.
            If c_loannscdetail.CertificateNo IsNot Nothing Then
                sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CertificateNo"), DbType.String, c_loannscdetail.CertificateNo)
            End If
            If c_loannscdetail.DepositDate IsNot Nothing Then
                ' DateTime.MinValue (1 January of year 1) is the NULL sentinel for date columns.
                ' Other dates are passed through, and the database applies its own date range.
                If (c_loannscdetail.DepositDate.Value = [DateTime].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("DepositDate"), DbType.DateTime, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("DepositDate"), DbType.DateTime, c_loannscdetail.DepositDate)
                End If
            End If
            If c_loannscdetail.MaturityDate IsNot Nothing Then
                If (c_loannscdetail.MaturityDate.Value = [DateTime].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityDate"), DbType.DateTime, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityDate"), DbType.DateTime, c_loannscdetail.MaturityDate)
                End If
            End If
            If c_loannscdetail.MaturityAmount IsNot Nothing Then
                If (c_loannscdetail.MaturityAmount.Value = [Decimal].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityAmount"), DbType.Decimal, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("MaturityAmount"), DbType.Decimal, c_loannscdetail.MaturityAmount)
                End If
            End If
            If c_loannscdetail.LienAmount IsNot Nothing Then
                If (c_loannscdetail.LienAmount.Value = [Decimal].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LienAmount"), DbType.Decimal, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LienAmount"), DbType.Decimal, c_loannscdetail.LienAmount)
                End If
            End If
            If c_loannscdetail.CreatedBy IsNot Nothing Then
                If (c_loannscdetail.CreatedBy.Value = [Int32].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedBy"), DbType.Int32, c_loannscdetail.CreatedBy)
                End If
            End If
            ' The same MinValue-to-NULL rule applies to the audit dates and user ids below.
            If c_loannscdetail.CreatedOn IsNot Nothing Then
                If (c_loannscdetail.CreatedOn.Value = [DateTime].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("CreatedOn"), DbType.DateTime, c_loannscdetail.CreatedOn)
                End If
            End If
            If c_loannscdetail.LastModifiedBy IsNot Nothing Then
                If (c_loannscdetail.LastModifiedBy.Value = [Int32].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loannscdetail.LastModifiedBy)
                End If
            End If
            If c_loannscdetail.LastModifiedOn IsNot Nothing Then
                If (c_loannscdetail.LastModifiedOn.Value = [DateTime].MinValue) Then
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loannscdetail.LastModifiedOn)
                End If
            End If


            ' The key parameter is added only when the key-based where clause was generated. With
            ' criteria, the placeholder does not exist in the SQL and the object's LoanNscDetailId
            ' is not used.
            If [String].IsNullOrEmpty(criteria) Then
                sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LoanNscDetailId"), DbType.Int32, c_loannscdetail.LoanNscDetailId)
            End If


            ' The result is ExecuteNonQuery's affected row count. 0 means nothing matched the key
            ' or criteria; more than 1 is possible only with criteria.
            Try

                If transaction Is Nothing Then
                    Return sqlDb.ExecuteNonQuery(cmdDb)
                Else
                    Return sqlDb.ExecuteNonQuery(cmdDb, transaction)
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this call obtained on its own is closed; a
                ' caller's transaction connection is left open.
                If transaction Is Nothing AndAlso (Not cmdDb.Connection Is Nothing) AndAlso (cmdDb.Connection.State = System.Data.ConnectionState.Open) Then
                    cmdDb.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region "c_loannscdetail Delete"

        ''' <summary>
        ''' Deletes a record from the c_LoanNscDetail table by its primary key.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be deleted</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(c_loannscdetail As [c_LoanNscDetail]) As Integer
            ' Key-based delete: the object must not be Nothing, because its LoanNscDetailId
            ' supplies the key.
            Dim returnValue As Integer = 0
            returnValue = Delete(c_loannscdetail, Nothing, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the c_LoanNscDetail table by its primary key.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be deleted</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(c_loannscdetail As [c_LoanNscDetail], transaction As DbTransaction) As Integer
            Dim returnValue As Integer = 0
            ' Key-based delete inside the caller's transaction on the default connection name.
            returnValue = Delete(c_loannscdetail, Nothing, transaction, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes a record from the c_LoanNscDetail table by its primary key.
        ''' </summary>
        ''' <param name="c_loannscdetail">c_LoanNscDetail object to be deleted</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(c_loannscdetail As [c_LoanNscDetail], transaction As DbTransaction, connectionStringName As String) As Integer
            Dim returnValue As Integer = 0
            ' Key-based delete inside the caller's transaction on a named connection.
            returnValue = Delete(c_loannscdetail, Nothing, transaction, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the c_LoanNscDetail table matching the criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(criteria As String) As Integer
            Dim returnValue As Integer = 0
            ' No object is passed, so the criteria must be non-empty. An empty criteria would send
            ' the full overload down the key branch, which reads LoanNscDetailId from Nothing.
            returnValue = Delete(Nothing, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' Deletes records from the c_LoanNscDetail table matching the criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim returnValue As Integer = 0
            ' Criteria-based delete against a named connection; the same non-empty criteria
            ' precondition applies.
            returnValue = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function


        ''' <summary>
        ''' Deletes records from the c_LoanNscDetail table matching the criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria</param>
        ''' <param name="transaction">DbTransaction object.</param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim returnValue As Integer = 0
            ' Criteria-based delete inside the caller's transaction on the default connection
            ' name; the criteria must be non-empty.
            returnValue = Delete(Nothing, criteria, transaction, String.Empty)
            Return returnValue
        End Function


        ''' <summary>
        ''' Deletes either the single row whose LoanNscDetailId matches the object or every row
        ''' matching the criteria text, and returns the number of rows removed. When Criteria is
        ''' non-empty the object is never read, so it may be Nothing.
        ''' </summary>
        Public Shared Function Delete(c_loannscdetail As [c_LoanNscDetail], Criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Create the database object, passing the connection string name

            Dim sqlDb As Database


            If String.IsNullOrEmpty(connectionStringName) Then
                sqlDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                sqlDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            ' Create the DbCommand object.

            Dim cmdDb As DbCommand


            Dim sbSql As New StringBuilder
            sbSql.AppendFormat("delete from c_LoanNscDetail")
            ' Empty criteria deletes by primary key. Otherwise the criteria is used verbatim as
            ' the where predicate, so a predicate that is always true removes every row.
            If [String].IsNullOrEmpty(Criteria) Then
                sbSql.AppendFormat(" where LoanNscDetailId =  {0}", sqlDb.BuildParameterName("LoanNscDetailId"))
            Else
                sbSql.AppendFormat(" where {0}", Criteria)
            End If
            cmdDb = sqlDb.GetSqlStringCommand(sbSql.ToString)

            ' The key parameter exists only in the key branch, matching the placeholder added
            ' above.
            If [String].IsNullOrEmpty(Criteria) Then
                sqlDb.AddInParameter(cmdDb, sqlDb.BuildParameterName("LoanNscDetailId"), DbType.Int32, c_loannscdetail.LoanNscDetailId)
            End If

            ' The count of deleted rows is returned after the Finally block has run, so the
            ' connection is already closed by then when no transaction was given.
            Dim returnValue As Integer = 0
            Try
                If transaction Is Nothing Then
                    returnValue = sqlDb.ExecuteNonQuery(cmdDb)
                Else
                    returnValue = sqlDb.ExecuteNonQuery(cmdDb, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The caller's transaction connection is not closed here, so the delete can still
                ' be committed or rolled back by the caller.
                If transaction Is Nothing AndAlso (Not cmdDb.Connection Is Nothing) AndAlso (cmdDb.Connection.State = System.Data.ConnectionState.Open) Then
                    cmdDb.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function


#End Region

#Region "c_loannscdetail Retrieve Methods"

        ''' <summary>
        ''' Selects records from the c_LoanNscDetail table, returns an empty list if no record is found.
        ''' </summary>
        ''' <returns>List(Of c_LoanNscDetail)</returns>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of c_LoanNscDetail)

            ' Create the database object, passing the connection string name
            Dim sqlDb As Database


            ' Every column is selected because BuildList reads each mapped column by name.
            ' Criteria, when given, is appended verbatim after "where". For example, "AccountId =
            ' 5" gives "select * from c_LoanNscDetail where AccountId = 5".
            Dim sqlQuery As String = "select * from c_LoanNscDetail"
            If (Not [String].IsNullOrEmpty(criteria)) Then
                sqlQuery += " where " & criteria
            End If

            ' Same connection selection as the write methods; Retrieve has no transaction
            ' overload, so reads always run on their own connection.
            If String.IsNullOrEmpty(connectionStringName) Then
                sqlDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                sqlDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            ' The reader is declared outside the Try so the Finally block can close it even when
            ' ExecuteReader or BuildList fails.
            Dim dataReader As DbDataReader = Nothing

            Try
                ' ExecuteReader opens a connection tied to the reader, so closing the reader also
                ' releases that connection.
                dataReader = DirectCast(sqlDb.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                ' BuildList reads every row before returning, so the list is complete before the
                ' Finally block closes the reader.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' IsClosed is checked so a reader that was already closed is not closed again.
                If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Selects all records from the c_LoanNscDetail table, returns an empty list if no record is found.
        ''' </summary>
        ''' <returns>List(Of c_LoanNscDetail)</returns>
        Public Shared Function Retrieve() As List(Of c_LoanNscDetail)
            ' No criteria and the default connection name return every row in the table, or an
            ' empty list when the table is empty.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Selects records from the c_LoanNscDetail table, returns an empty list if no record is found.
        ''' </summary>
        ''' <returns>List(Of c_LoanNscDetail)</returns>
        Public Shared Function Retrieve(criteria As String) As List(Of c_LoanNscDetail)
            ' Criteria-only overload on the default connection.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Selects a single record from the c_LoanNscDetail table.
        ''' </summary>
        ''' <returns>c_LoanNscDetail</returns>
        Public Shared Function RetrieveByKey(loannscdetailid As Int32, connectionStringName As String) As c_LoanNscDetail
            ' The key is formatted into criteria text, so 42 becomes "LoanNscDetailId = 42".
            ' Because the key is an Int32, the text is always a plain number.
            Dim alist As List(Of c_LoanNscDetail) = Retrieve(String.Format("LoanNscDetailId = {0}", loannscdetailid), connectionStringName)

            ' No matching row yields Nothing rather than an empty object, so callers must check
            ' for Nothing.
            If alist.Count = 0 Then
                Return Nothing
            End If

            ' If several rows ever matched, only the first one the reader returned would be kept.
            Return alist(0)
        End Function

        ''' <summary>
        ''' Selects a single record from the c_LoanNscDetail table.
        ''' </summary>
        ''' <returns>c_LoanNscDetail</returns>
        Public Shared Function RetrieveByKey(loannscdetailid As Int32) As c_LoanNscDetail
            Return RetrieveByKey(loannscdetailid, String.Empty)
        End Function

        ''' <summary>
        ''' Builds one new c_LoanNscDetail per row, in reader order. A column holding DBNull is
        ''' skipped, so that property keeps the default of a freshly constructed object. A column
        ''' missing from the result set makes the name lookup throw.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of c_LoanNscDetail)
            Dim c_loannscdetailList As New List(Of c_LoanNscDetail)
            While dataReader.Read()
                Dim c_loannscdetail As New c_LoanNscDetail()

                ' The key is read like the other columns, so a row read through this method
                ' carries the LoanNscDetailId that Update and Delete use for their key-based
                ' matching.
                If Not (IsDBNull(dataReader("LoanNscDetailId"))) Then
                    c_loannscdetail.LoanNscDetailId = CType(dataReader("LoanNscDetailId"), Int32)
                End If
                If Not (IsDBNull(dataReader("AccountId"))) Then
                    ' CType needs the stored value to be an Int32. A column of another integer
                    ' type would fail the cast here.
                    c_loannscdetail.AccountId = CType(dataReader("AccountId"), Int32)
                End If
                If Not (IsDBNull(dataReader("NSCAmount"))) Then
                    ' Amount columns must come back as Decimal for this CType to succeed.
                    c_loannscdetail.NSCAmount = CType(dataReader("NSCAmount"), Decimal)
                End If
                If Not (IsDBNull(dataReader("CertificateNo"))) Then
                    ' A non-NULL certificate number is copied as the string stored, including an
                    ' empty one.
                    c_loannscdetail.CertificateNo = CType(dataReader("CertificateNo"), String)
                End If
                If Not (IsDBNull(dataReader("DepositDate"))) Then
                    ' Dates are copied as returned by the provider; no time zone conversion is
                    ' done.
                    c_loannscdetail.DepositDate = CType(dataReader("DepositDate"), DateTime)
                End If
                If Not (IsDBNull(dataReader("MaturityDate"))) Then
                    c_loannscdetail.MaturityDate = CType(dataReader("MaturityDate"), DateTime)
                End If
                If Not (IsDBNull(dataReader("MaturityAmount"))) Then
                    c_loannscdetail.MaturityAmount = CType(dataReader("MaturityAmount"), Decimal)
                End If
                If Not (IsDBNull(dataReader("LienAmount"))) Then
                    c_loannscdetail.LienAmount = CType(dataReader("LienAmount"), Decimal)
                End If
                If Not (IsDBNull(dataReader("CreatedBy"))) Then
                    c_loannscdetail.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                End If
                If Not (IsDBNull(dataReader("CreatedOn"))) Then
                    c_loannscdetail.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                    c_loannscdetail.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                End If
                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                    c_loannscdetail.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If


                ' The object is added only after all columns are mapped, so a cast failure on any
                ' column stops the whole read and the partial list is not returned.
                c_loannscdetailList.Add(c_loannscdetail)
            End While

            Return c_loannscdetailList
        End Function

#End Region



#Region "c_loannscdetail ToList method"
        ''' <summary>
        ''' Convert Datable to List(Of c_LoanNscDetail)
        ''' </summary>
        ''' <param name="dt">DataTable</param>
        ''' <returns>List(Of c_LoanNscDetail)</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of c_LoanNscDetail)
            ' An empty table yields Nothing, not an empty list, unlike Retrieve. Callers must
            ' handle both Nothing and a filled list.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim c_loannscdetailList As New List(Of c_LoanNscDetail)()

            ' This first instance is only used to obtain the property list through GetType; a new
            ' instance is created for each row below.
            Dim c_loannscdetail As New c_LoanNscDetail()
            Dim dr As DataRow
            Dim pinfo As PropertyInfo()
            ' Every public property of the runtime type is mapped by name. The table must have a
            ' column with the same name for each property, or the DataRow indexer throws.
            pinfo = c_loannscdetail.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                c_loannscdetail = New c_LoanNscDetail()
                For Each info As PropertyInfo In pinfo
                    ' DBNull cells become Nothing, which a nullable property such as AccountId
                    ' stores as having no value.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(c_loannscdetail, Nothing, Nothing)

                    Else
                        ' The raw cell value is assigned through reflection, so its type must be
                        ' assignable to the property. For example, an Int32 cell fits a nullable
                        ' integer property, while a string cell in a date property makes SetValue
                        ' throw.
                        info.SetValue(c_loannscdetail, dr(info.Name), Nothing)

                    End If
                Next
                c_loannscdetailList.Add(c_loannscdetail)
            Next
            ' Releasing these locals has no effect on the returned list.
            c_loannscdetail = Nothing
            pinfo = Nothing
            Return c_loannscdetailList
        End Function

#End Region

#Region "c_loannscdetail ToDataTable method"
        ''' <summary>
        ''' Convert List(Of c_LoanNscDetail) to DataTable
        ''' </summary>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(c_loannscdetailList As List(Of c_LoanNscDetail)) As DataTable
            ' An empty list yields Nothing instead of an empty table, mirroring ToListOfObjects.
            If c_loannscdetailList.Count = 0 Then
                Return Nothing
            End If
            ' Columns are derived from the first element's runtime properties, and every later
            ' element is read with the same PropertyInfo array.
            Dim propertyInfo As PropertyInfo() = c_loannscdetailList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To propertyInfo.Length - 1
                ' A DataColumn cannot use a generic type, so the type argument is pulled from the
                ' type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]", the brackets are removed to get "System.Int32", and
                ' Type.GetType resolves it case-insensitively without throwing. The column
                ' therefore has type Int32.
                If propertyInfo(i).PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, Type.[GetType](propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic properties such as the String certificate number use their
                    ' declared type directly.
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
            Next
            Dim dr As DataRow

            Dim c_loannscdetail As c_LoanNscDetail
            For i As Integer = 0 To c_loannscdetailList.Count - 1
                c_loannscdetail = c_loannscdetailList(i)
                ' The new row follows the table's columns, which are in the same order as the
                ' PropertyInfo array.
                dr = dt.NewRow()
                For Each info As PropertyInfo In propertyInfo
                    ' Nothing is stored as DBNull, the DataTable marker for a missing value, so
                    ' nullable properties without a value become empty cells.
                    If info.GetValue(c_loannscdetail, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        ' A nullable property that has a value is read back as its underlying
                        ' value, which matches the unwrapped column type chosen above.
                        dr(info.Name) = info.GetValue(c_loannscdetail, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row index i corresponds to list element i.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            propertyInfo = Nothing
            Return dt
        End Function
#End Region

    End Class
End Namespace
