#Region " Namespace Imports "

Imports System
Imports System.Configuration
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region


Namespace DataAccessLayer

    ''' <summary>
    ''' This class is Data Access Layer Component for the c_FdLienInfo related database operations
    ''' </summary>
    Public Class c_FdLienInfoDalc
        ''' <summary>
        ''' This method inserts an entry of c_FdLienInfo into the database
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model class Object</param>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo)
            ' Passes a literal 0 for the identity argument, so the new row's generated
            ' FdLienInfoId is discarded and the caller of this overload never sees it. The row
            ' goes to the configured default database outside any transaction.
            Insert(c_fdlieninfo, Nothing, String.Empty, 0)
        End Sub
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal connectionStringName As String)
            ' Same as the single-argument form, but runs against the named connection string. An
            ' empty or Nothing name falls back to the configured default in the full overload. The
            ' generated id is discarded.
            Insert(c_fdlieninfo, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' FdLienInfoId is ByRef all the way down to the full overload, so the caller's variable
        ''' receives the identity value SQL Server assigns. Whatever value it held before the call
        ''' is ignored and overwritten.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByRef FdLienInfoId As Integer)
            Insert(c_fdlieninfo, Nothing, String.Empty, FdLienInfoId)
        End Sub

        ''' <summary>
        ''' Combines a named connection string with the ByRef identity output. With an empty name
        ''' the configured default connection is used instead.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal connectionStringName As String, ByRef FdLienInfoId As Integer)
            Insert(c_fdlieninfo, Nothing, connectionStringName, FdLienInfoId)
        End Sub
        ''' <summary>
        ''' With a non-null transaction the insert runs through ExecuteScalar with that transaction,
        ''' so it commits or rolls back with the caller's other work. Closing the connection is left
        ''' to the caller. The id is still returned through the ByRef argument.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction, ByRef FdLienInfoId As Integer)
            Insert(c_fdlieninfo, transaction, String.Empty, FdLienInfoId)
        End Sub

        ''' <summary>
        ''' This method inserts an entry of c_FdLienInfo into the database
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model class Object</param>
        ''' <param name="transaction">DbTransaction Object</param>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Only this overload accepts both a transaction and a connection name without
            ' returning the id. The transaction decides where the command runs, while the name
            ' decides which Database object builds the parameter names.
            Insert(c_fdlieninfo, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts an entry of c_FdLienInfo into the database
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model class Object</param>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction)
            ' Transaction-only form; the generated id is dropped because a literal 0 is passed for
            ' the ByRef argument.
            Insert(c_fdlieninfo, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This method inserts an entry of c_FdLienInfo into the database
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model class Object</param>
        ''' <param name="transaction">DbTransaction Object</param>
        ''' <param name="FdLienInfoId">Id of the Inserted Entry</param>
        Public Overloads Shared Sub Insert(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FdLienInfoId As Integer)
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim db As Database
            ' Every full overload in this class chooses its connection the same way. An empty or
            ' Nothing name uses ConfigManager.ConnectionStringName; anything else is handed to
            ' DatabaseFactory as is.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim param As Object

            ' The column list and the values list are built in the same fixed order of fifteen
            ' columns, and each placeholder must match a parameter added below. Adding a column
            ' means touching the column string, the values list and the parameter block together.
            Dim sqlCommand As New StringBuilder()
            sqlCommand.Append("insert into c_FdLienInfo(")
            sqlCommand.Append("[LoanAccountId], [DepositAccountId], [FromDate], [Remarks], [EnteredBy], [PassedBy], [TransactionDate], [LienAmount], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsConsideredForInterestRate], [AgentClientId]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so with SQL Server
            ' "LoanAccountId" becomes "@LoanAccountId". The same call is repeated when the
            ' parameter is added, so the name in the text and the name of the parameter always
            ' agree.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FromDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LienAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsActive"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsConsideredForInterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AgentClientId"))
            sqlCommand.Append(")")

            'Below line added to initialize Id with database-generated value
            sqlCommand.Append(" select scope_identity()")

            ' The text holds the INSERT followed by "select scope_identity()" in one batch. The
            ' single scalar that ExecuteScalar reads is therefore the identity generated by this
            ' insert in the current scope, not one produced by a trigger.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Unlike Update, Insert always sends all fifteen parameters. A nullable field with no
            ' value becomes DBNull, so the column is written as NULL and does not take a default.
            ' Integer.MinValue gets no special meaning here and is stored as given.
            If (c_fdlieninfo.LoanAccountId.HasValue) Then
                param = c_fdlieninfo.LoanAccountId
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, param)

            If (c_fdlieninfo.DepositAccountId.HasValue) Then
                param = c_fdlieninfo.DepositAccountId
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositAccountId"), DbType.Int32, param)

            ' Dates are sent as NULL both when they have no value and when they equal
            ' DateTime.MinValue. For example FromDate = #1/1/0001# stores NULL, which also keeps
            ' the value clear of the lower limit of SQL Server's datetime type.
            If (c_fdlieninfo.FromDate.HasValue AndAlso c_fdlieninfo.FromDate.Value <> DateTime.MinValue) Then
                param = c_fdlieninfo.FromDate
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, param)

            ' Remarks is a reference type, so only Nothing becomes NULL. An empty string "" is
            ' stored as an empty string.
            If (Not c_fdlieninfo.Remarks Is Nothing) Then
                param = c_fdlieninfo.Remarks
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)

            If (c_fdlieninfo.EnteredBy.HasValue) Then
                param = c_fdlieninfo.EnteredBy
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, param)

            If (c_fdlieninfo.PassedBy.HasValue) Then
                param = c_fdlieninfo.PassedBy
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, param)

            If (c_fdlieninfo.TransactionDate.HasValue AndAlso c_fdlieninfo.TransactionDate.Value <> DateTime.MinValue) Then
                param = c_fdlieninfo.TransactionDate
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, param)

            ' LienAmount is sent with DbType.Decimal, and Decimal.MinValue is not treated as a
            ' sentinel on insert, unlike the Update path.
            If (c_fdlieninfo.LienAmount.HasValue) Then
                param = c_fdlieninfo.LienAmount
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LienAmount"), DbType.Decimal, param)

            ' IsActive and IsConsideredForInterestRate are nullable Booleans. Nothing is stored as
            ' NULL, while True and False go through as bits.
            If (c_fdlieninfo.IsActive.HasValue) Then
                param = c_fdlieninfo.IsActive
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, param)

            If (c_fdlieninfo.CreatedBy.HasValue) Then
                param = c_fdlieninfo.CreatedBy
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

            If (c_fdlieninfo.CreatedOn.HasValue AndAlso c_fdlieninfo.CreatedOn.Value <> DateTime.MinValue) Then
                param = c_fdlieninfo.CreatedOn
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

            If (c_fdlieninfo.LastModifiedBy.HasValue) Then
                param = c_fdlieninfo.LastModifiedBy
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

            If (c_fdlieninfo.LastModifiedOn.HasValue AndAlso c_fdlieninfo.LastModifiedOn.Value <> DateTime.MinValue) Then
                param = c_fdlieninfo.LastModifiedOn
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

            If (c_fdlieninfo.IsConsideredForInterestRate.HasValue) Then
                param = c_fdlieninfo.IsConsideredForInterestRate
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsConsideredForInterestRate"), DbType.Boolean, param)

            If (c_fdlieninfo.AgentClientId.HasValue) Then
                param = c_fdlieninfo.AgentClientId
            Else
                param = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, param)

            ' The scalar that scope_identity returns is a numeric value. CInt converts it into the
            ' ByRef Integer, so an identity of 1047 comes back to the caller as 1047.
            Try
                If (transaction Is Nothing) Then
                    ' Without a transaction, Enterprise Library opens a connection of its own for
                    ' this single call.
                    FdLienInfoId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    FdLienInfoId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection belongs to the caller, who must still be able to run further commands
                ' and commit after this method returns.
                If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' This method Updates a record in the c_FdLienInfo table. 
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model object</param>
        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo) As Integer
            ' Without criteria, the full overload updates the single row whose FdLienInfoId equals
            ' the model's FdLienInfoId. That key must therefore be set on the object passed in.
            Return Update(c_fdlieninfo, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction) As Integer
            ' Runs the key-based update inside the caller's transaction. It returns the number of
            ' affected rows: 0 when no row has that key, or when the model has no fields set.
            Return Update(c_fdlieninfo, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(c_fdlieninfo, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' With criteria, the text is placed after WHERE exactly as given, for example
        ''' "LoanAccountId = 12", and the model's FdLienInfoId is ignored. Every matching row
        ''' receives the same SET values.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal criteria As String) As Integer
            Return Update(c_fdlieninfo, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Criteria-based update against a named connection string; an empty name falls back to the
        ''' configured default.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(c_fdlieninfo, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(c_fdlieninfo, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' This method Updates a record in the c_FdLienInfo table. 
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model object</param>
        ''' <param name="criteria">Updates based on the specified criteria</param>
        Public Overloads Shared Function Update(ByVal c_fdlieninfo As c_FdLienInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim db As Database
            ' Same connection selection as Insert. The Database object is created even when the
            ' method later returns 0 without running any command.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand


            ' Unlike Insert, the SET list is built only from the fields that are set. A nullable
            ' field with no value leaves its column unchanged, so a model filled with just the
            ' changed fields produces a partial update.
            Dim sqlCommand As New StringBuilder()
            If c_fdlieninfo.LoanAccountId.HasValue Then
                ' A comma is added only when something was already appended. For example, with
                ' only LoanAccountId = 5 and Remarks = "x" set, this yields "LoanAccountId =
                ' @LoanAccountId, Remarks = @Remarks".
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanAccountId = {0}", db.BuildParameterName("LoanAccountId"))
            End If
            If c_fdlieninfo.DepositAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DepositAccountId = {0}", db.BuildParameterName("DepositAccountId"))
            End If
            ' A date enters the SET list whenever it has a value, including Date.MinValue. That
            ' value is turned into NULL when the parameters are added, which is how a caller
            ' clears a date column.
            If c_fdlieninfo.FromDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If
            ' Remarks appears in the SET list for any non-Nothing string, the empty string
            ' included. There is no sentinel that clears it to NULL, so Nothing means "leave
            ' unchanged".
            If c_fdlieninfo.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If c_fdlieninfo.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If c_fdlieninfo.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If c_fdlieninfo.TransactionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If
            If c_fdlieninfo.LienAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LienAmount = {0}", db.BuildParameterName("LienAmount"))
            End If
            If c_fdlieninfo.IsActive.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
            End If
            If c_fdlieninfo.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_fdlieninfo.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_fdlieninfo.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_fdlieninfo.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If c_fdlieninfo.IsConsideredForInterestRate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("IsConsideredForInterestRate = {0}", db.BuildParameterName("IsConsideredForInterestRate"))
            End If
            If c_fdlieninfo.AgentClientId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
            End If

            ' When no field is set there is no SET clause. The method returns 0 without running a
            ' statement, which matches what ExecuteNonQuery would report for zero affected rows.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' The WHERE clause either binds the model's key as a parameter or appends the caller's
            ' criteria text exactly as given. In the second case the key parameter is never added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  FdLienInfoId = {0}", db.BuildParameterName("FdLienInfoId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The "update c_FdLienInfo set " prefix is inserted at position 0 only after the
            ' emptiness check above. The check would not work if the prefix were there from the
            ' start, because the buffer would never be empty.
            sqlCommand.Insert(0, "update c_FdLienInfo set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under exactly the same conditions that put each column into the
            ' SET list. Each placeholder in the text therefore has exactly one matching parameter,
            ' and no unused parameters are sent.
            If c_fdlieninfo.LoanAccountId.HasValue Then
                ' Integer.MinValue is the sentinel for "set this column to NULL". For example,
                ' DepositAccountId = Integer.MinValue produces "DepositAccountId =
                ' @DepositAccountId" bound to DBNull, while Nothing leaves the column untouched.
                If c_fdlieninfo.LoanAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanAccountId"), DbType.Int32, c_fdlieninfo.LoanAccountId)
                End If
            End If
            If c_fdlieninfo.DepositAccountId.HasValue Then
                If c_fdlieninfo.DepositAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositAccountId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositAccountId"), DbType.Int32, c_fdlieninfo.DepositAccountId)
                End If
            End If
            If c_fdlieninfo.FromDate.HasValue Then
                If c_fdlieninfo.FromDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, c_fdlieninfo.FromDate)
                End If
            End If
            ' Remarks has no NULL sentinel on update: any non-Nothing string, including "", is
            ' written as is.
            If Not c_fdlieninfo.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, c_fdlieninfo.Remarks)
            End If
            If c_fdlieninfo.EnteredBy.HasValue Then
                If c_fdlieninfo.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, c_fdlieninfo.EnteredBy)
                End If
            End If
            If c_fdlieninfo.PassedBy.HasValue Then
                If c_fdlieninfo.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, c_fdlieninfo.PassedBy)
                End If
            End If
            If c_fdlieninfo.TransactionDate.HasValue Then
                If c_fdlieninfo.TransactionDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, c_fdlieninfo.TransactionDate)
                End If
            End If
            ' For LienAmount the NULL sentinel is Decimal.MinValue rather than Integer.MinValue;
            ' any other value, 0 included, is stored.
            If c_fdlieninfo.LienAmount.HasValue Then
                If c_fdlieninfo.LienAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LienAmount"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LienAmount"), DbType.Decimal, c_fdlieninfo.LienAmount)
                End If
            End If
            ' The Boolean columns have no sentinel. A set value, True or False, is written as is,
            ' and Nothing leaves the column unchanged, so these two columns cannot be cleared to
            ' NULL through this method.
            If c_fdlieninfo.IsActive.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, c_fdlieninfo.IsActive)
            End If
            If c_fdlieninfo.CreatedBy.HasValue Then
                If c_fdlieninfo.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_fdlieninfo.CreatedBy)
                End If
            End If
            If c_fdlieninfo.CreatedOn.HasValue Then
                If c_fdlieninfo.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_fdlieninfo.CreatedOn)
                End If
            End If
            If c_fdlieninfo.LastModifiedBy.HasValue Then
                If c_fdlieninfo.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_fdlieninfo.LastModifiedBy)
                End If
            End If
            If c_fdlieninfo.LastModifiedOn.HasValue Then
                If c_fdlieninfo.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_fdlieninfo.LastModifiedOn)
                End If
            End If
            If c_fdlieninfo.IsConsideredForInterestRate.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsConsideredForInterestRate"), DbType.Boolean, c_fdlieninfo.IsConsideredForInterestRate)
            End If
            If c_fdlieninfo.AgentClientId.HasValue Then
                If c_fdlieninfo.AgentClientId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, c_fdlieninfo.AgentClientId)
                End If
            End If
            ' The key parameter is added only for the key-based form, mirroring the WHERE branch
            ' above. The model's FdLienInfoId is always bound here, even when it was never
            ' assigned.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FdLienInfoId"), DbType.Int32, c_fdlieninfo.FdLienInfoId)

            End If
            ' Returns the affected-row count from ExecuteNonQuery. It is 0 when the key matches
            ' nothing, and can be more than 1 when criteria match several rows.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when this method did not run on a
                ' caller's transaction.
                If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method Deletes a record from the c_FdLienInfo table by its primary key
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model Object</param>
        ''' <returns>Number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal c_fdlieninfo As c_FdLienInfo) As Integer
            ' Deletes by the model's FdLienInfoId. With no criteria the full overload reads the
            ' key from the model, so the object must not be Nothing.
            Return Delete(c_fdlieninfo, Nothing, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction; rows removed here are restored if
            ' that transaction rolls back.
            Return Delete(c_fdlieninfo, Nothing, transaction, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal c_fdlieninfo As c_FdLienInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_fdlieninfo, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Passes Nothing for the model. These criteria-only forms need a non-empty criteria
        ''' string, because an empty one sends the full overload down the key path, which reads
        ''' FdLienInfoId from the model.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-only delete against a named connection; an empty name uses the configured
            ' default.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-only delete inside the caller's transaction.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method Deletes a record from the c_FdLienInfo table by its primary key
        ''' or by the specified criteria
        ''' </summary>
        ''' <param name="c_fdlieninfo">c_FdLienInfo Model Object</param>
        ''' <returns>Number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal c_fdlieninfo As c_FdLienInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim db As Database
            ' Same connection selection rule as the other full overloads.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder

            ' A WHERE clause is always appended, either by key or by the caller's criteria. A
            ' criteria string such as "IsActive = 0" removes every matching row, and the return
            ' value reports how many were removed.
            sqlCommand.AppendFormat("delete from c_FdLienInfo")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where FdLienInfoId =  {0}", db.BuildParameterName("FdLienInfoId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The key parameter is bound only when the WHERE clause uses the key placeholder. With
            ' criteria no parameters are sent at all.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FdLienInfoId"), DbType.Int32, c_fdlieninfo.FdLienInfoId)
            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only for the non-transaction path, for the same reason
                ' as in Insert and Update.
                If ((transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method retrieves the records from the c_FdLienInfo table based
        ''' on the specified criteria
        ''' </summary>
        ''' <returns>List of c_FdLienInfo Model objects</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_FdLienInfo)
            ' Retrieve has no transaction overload and always reads through a fresh Database
            ' object. Rows written inside an open transaction on another connection are subject to
            ' the database's isolation rules.
            Dim sqlCommand As String = "select * from c_FdLienInfo"
            Dim db As Database
            Dim dataReader As IDataReader

            ' The criteria text goes directly after WHERE. For example, "LoanAccountId = 12"
            ' yields "select * from c_FdLienInfo where LoanAccountId = 12". An empty string
            ' returns the whole table.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If
            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            dataReader = Nothing
            Try
                ' ExecuteReader is given the command type and text directly, so no DbCommand
                ' object is kept. The connection is tied to the reader and is released when the
                ' reader is closed.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                ' BuildList consumes the whole reader before returning, so the Finally block can
                ' close it safely once the list has been built.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The Nothing check covers the case where ExecuteReader itself threw and the
                ' reader was never assigned.
                If ((Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Overloads Shared Function Retrieve() As List(Of c_FdLienInfo)
            ' Returns every row in the table from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of c_FdLienInfo)
            ' Criteria form against the default connection.
            Return Retrieve(criteria, String.Empty)
        End Function
        Public Overloads Shared Function RetrieveByKey(ByVal fdlieninfoid As Integer, ByVal connectionStringName As String) As c_FdLienInfo
            ' The integer key is formatted into criteria text. For example, key 42 becomes
            ' "FdLienInfoId = 42", and the lookup goes through the same Retrieve path as any other
            ' criteria.
            Dim list As List(Of c_FdLienInfo) = Retrieve(String.Format("FdLienInfoId = {0}", fdlieninfoid), connectionStringName)
            ' An unknown key returns Nothing rather than an empty object; callers must check for
            ' Nothing. If more than one row matched, only the first would be returned.
            If (list.Count = 0) Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function
        ''' <summary>
        ''' This method retrieves the record from the c_FdLienInfo table based
        ''' on the specified primary key value
        ''' </summary>
        ''' <returns>c_FdLienInfo Model object</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal fdlieninfoid As Integer) As c_FdLienInfo
            ' Key lookup against the default connection.
            Return RetrieveByKey(fdlieninfoid, String.Empty)
        End Function

        ''' <summary>
        ''' This method Builds Collection of c_FdLienInfo Objects from a given IDataReader
        ''' </summary>
        ''' <param name="dataReader">Data Reader containing List of c_FdLienInfo Objects</param>
        ''' <returns>List of c_FdLienInfo Objects</returns>
        Private Overloads Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_FdLienInfo)
            ' Maps each reader row to a new model object in reader order. An empty result set
            ' gives an empty list, not Nothing, unlike ToListOfObjects.
            Dim c_fdlieninfoList As New List(Of c_FdLienInfo)

            ' Each field is read by column name, so the mapping does not depend on the column
            ' order produced by "select *".
            While dataReader.Read()
                Dim c_fdlieninfo As New c_FdLienInfo

                ' A NULL column is skipped, so the matching model property keeps whatever value a
                ' new c_FdLienInfo starts with.
                If Not IsDBNull(dataReader("FdLienInfoId")) Then
                    c_fdlieninfo.FdLienInfoId = CInt(dataReader("FdLienInfoId"))
                End If
                If Not IsDBNull(dataReader("LoanAccountId")) Then
                    c_fdlieninfo.LoanAccountId = CInt(dataReader("LoanAccountId"))
                End If
                If Not IsDBNull(dataReader("DepositAccountId")) Then
                    c_fdlieninfo.DepositAccountId = CInt(dataReader("DepositAccountId"))
                End If
                If Not IsDBNull(dataReader("FromDate")) Then
                    ' CDate converts the provider's DateTime value; NULL dates were already
                    ' filtered out by the check above.
                    c_fdlieninfo.FromDate = CDate(dataReader("FromDate"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    c_fdlieninfo.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    c_fdlieninfo.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If Not IsDBNull(dataReader("PassedBy")) Then
                    c_fdlieninfo.PassedBy = CInt(dataReader("PassedBy"))
                End If
                If Not IsDBNull(dataReader("TransactionDate")) Then
                    c_fdlieninfo.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If Not IsDBNull(dataReader("LienAmount")) Then
                    ' LienAmount is converted with CDec, matching the DbType.Decimal used when it
                    ' is written.
                    c_fdlieninfo.LienAmount = CDec(dataReader("LienAmount"))
                End If
                If Not IsDBNull(dataReader("IsActive")) Then
                    c_fdlieninfo.IsActive = CBool(dataReader("IsActive"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    c_fdlieninfo.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    c_fdlieninfo.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    c_fdlieninfo.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    c_fdlieninfo.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("IsConsideredForInterestRate")) Then
                    c_fdlieninfo.IsConsideredForInterestRate = CBool(dataReader("IsConsideredForInterestRate"))
                End If
                If Not IsDBNull(dataReader("AgentClientId")) Then
                    c_fdlieninfo.AgentClientId = CInt(dataReader("AgentClientId"))
                End If

                ' Each row gets its own instance, so the objects in the list never share state.
                c_fdlieninfoList.Add(c_fdlieninfo)
            End While

            Return c_fdlieninfoList
        End Function
        ''' <summary>  
        ''' This method maps the data in a DataTable to a List of c_FdLienInfo
        ''' </summary>  
        ''' <param name="dt">DataTable</param>
        ''' <returns>List of c_FdLienInfo objects or null</returns>  
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_FdLienInfo)
            ' An empty table returns Nothing rather than an empty list, so callers must check for
            ' Nothing before iterating.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim c_fdlieninfoList As New List(Of c_FdLienInfo)
            Dim c_fdlieninfo As c_FdLienInfo
            c_fdlieninfo = New c_FdLienInfo
            ' The property list is read once from a throwaway instance and reused for every row.
            ' Every public property of c_FdLienInfo must have a column of the same name in dt, or
            ' the row indexer throws.
            Dim properties As PropertyInfo() = c_fdlieninfo.GetType().GetProperties()
            For Each dr As DataRow In dt.Rows
                c_fdlieninfo = New c_FdLienInfo

                For Each info As PropertyInfo In properties
                    ' A DBNull cell sets the property to Nothing, which becomes an empty Nullable
                    ' for the nullable fields.
                    If dr(info.Name) Is DBNull.Value Then
                        info.SetValue(c_fdlieninfo, Nothing, Nothing)
                    Else
                        ' Cell values are assigned with reflection and no conversion, so each
                        ' column's data type must match the type underlying its property. For
                        ' example, an Int32 column can fill an Integer? property.
                        info.SetValue(c_fdlieninfo, dr(info.Name), Nothing)
                    End If
                Next
                c_fdlieninfoList.Add(c_fdlieninfo)
            Next
            c_fdlieninfo = Nothing
            properties = Nothing
            Return c_fdlieninfoList
        End Function

        Public Overloads Shared Function ToDataTable(ByVal c_fdlieninfoList As List(Of c_FdLienInfo)) As DataTable
            ' An empty list returns Nothing instead of an empty table, consistent with
            ' ToListOfObjects.
            If c_fdlieninfoList.Count = 0 Then
                Return Nothing
            End If
            Dim c_fdlieninfo As c_FdLienInfo
            ' The columns are taken from the runtime type of the first element, so the list is
            ' expected to hold c_FdLienInfo instances of one type.
            Dim properties As PropertyInfo() = c_fdlieninfoList(0).GetType().GetProperties()
            Dim dt = New DataTable()
            For i = 0 To properties.Length - 1
                Dim info As PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so the underlying type is extracted from
                ' the type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
                ' "[System.Int32]", and the brackets are removed to leave "System.Int32". GetType
                ' is then called with throwOnError False and ignoreCase True.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
            Next

            Dim dr As DataRow
            For i = 0 To c_fdlieninfoList.Count - 1
                c_fdlieninfo = c_fdlieninfoList(i)
                dr = dt.NewRow()
                For j = 0 To properties.Length - 1
                    Dim info As PropertyInfo = properties(j)
                    ' Each property getter is called twice, once for the Nothing test and once for
                    ' the value. An empty Nullable counts as Nothing here and is stored as DBNull.
                    If info.GetValue(c_fdlieninfo, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(c_fdlieninfo, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table corresponds to element i of
                ' the input list.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt

        End Function

    End Class


End Namespace
