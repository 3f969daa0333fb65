Imports System.Data.Common
Imports System.Text


Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the x_StockPenaltyHistory table for the x_StockPenaltyHistory model
    ''' through the Enterprise Library Database class, and converts lists of that model to and from
    ''' a DataTable. Each Insert, Update, Delete and Retrieve group is a set of thin overloads that
    ''' fill in defaults (no transaction, the ConfigManager connection string, no criteria) and
    ''' forward to one full method. Insert, Update and Delete each pick the Database, build SQL text
    ''' whose placeholders come from BuildParameterName, run it inside or outside the caller's
    ''' transaction, and close the command's connection themselves only when no transaction was
    ''' passed. Retrieve and RetrieveByKey turn their rows into models through BuildList. A model
    ''' property that is Nothing means NULL on insert but "leave unchanged" on update, where a
    ''' MinValue value asks for NULL instead.
    ''' </summary>
    Public Class x_StockPenaltyHistoryDalc

#Region "Insert Methods"

        ''' <summary>
        ''' The overloads below only supply defaults and forward to the four-argument Insert:
        ''' Nothing for the transaction, String.Empty for the default connection string, and an id.
        ''' Where no id variable is given, a literal 0 goes to the ByRef parameter, so the generated
        ''' key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory)
            Insert(x_stockpenaltyhistory, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal connectionStringName As String)
            Insert(x_stockpenaltyhistory, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Passing a variable here gets it set to the new row's StockPenaltyHistoryId after the
        ''' insert, because the parameter stays ByRef all the way down to the full Insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByRef StockPenaltyHistoryId As Integer)
            Insert(x_stockpenaltyhistory, Nothing, String.Empty, StockPenaltyHistoryId)
        End Sub

        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal connectionStringName As String, ByRef StockPenaltyHistoryId As Integer)
            Insert(x_stockpenaltyhistory, Nothing, connectionStringName, StockPenaltyHistoryId)
        End Sub

        ''' <summary>
        ''' With a transaction, the insert joins the caller's transaction and its connection is left
        ''' open for the caller to commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction, ByRef StockPenaltyHistoryId As Integer)
            Insert(x_stockpenaltyhistory, transaction, String.Empty, StockPenaltyHistoryId)
        End Sub

        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_stockpenaltyhistory, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction)
            Insert(x_stockpenaltyhistory, transaction, String.Empty, 0)
        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_StockPenaltyHistory table using a DbTransaction if specified.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StockPenaltyHistoryId As Integer)

            'derive the connection string name
            Dim db As Database
            ' Nothing and String.Empty both fall back to the name held by ConfigManager. Any other
            ' value must name a configured connection string, or CreateDatabase fails before any
            ' SQL is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                'use the default connection string
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                'use the user specified connection string
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            ' Reused for each parameter in turn; it holds either the model's value or
            ' DBNull.Value.
            Dim objectValue As Object
            'sql query to execute
            Dim sqlQuery As New StringBuilder
            ' StockPenaltyHistoryId is left out of the column list because the database assigns
            ' it. The thirteen columns here must stay in the same order as the placeholders
            ' appended to the values list below.
            sqlQuery.Append("insert into x_StockPenaltyHistory(")
            sqlQuery.Append("[AccountId], [Amount], [MonthPenalty], [YearPenalty], [EnteredBy], [CalculatedOn], [DoPost], [PassedBy], [LedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' Placeholder names come from BuildParameterName so they carry the provider's prefix,
            ' for example @AccountId on SQL Server. The same call is repeated when the parameters
            ' are added, and the two names must match for the values to bind.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Amount"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MonthPenalty"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("YearPenalty"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CalculatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("DoPost"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LedgerId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' Because it runs in the same batch as the insert, scope_identity returns the identity
            ' value generated by this statement. ExecuteScalar hands it back as the first column
            ' of the first row.
            sqlQuery.Append(" select scope_identity()")

            'STEP 2: Preparing the query
            cmd = db.GetSqlStringCommand(sqlQuery.ToString())

            'STEP 3: Add the parameters for the query

            If x_stockpenaltyhistory.AccountId IsNot Nothing Then
                ' Any property that is Nothing is sent as DBNull.Value, so that column is stored
                ' as NULL; non-null values pass through as they are.
                objectValue = x_stockpenaltyhistory.AccountId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.Amount IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.Amount
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, objectValue)

            If x_stockpenaltyhistory.MonthPenalty IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.MonthPenalty
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MonthPenalty"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.YearPenalty IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.YearPenalty
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("YearPenalty"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.EnteredBy IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.EnteredBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)

            ' The three date columns also treat DateTime.MinValue as missing, so a CalculatedOn of
            ' Date.MinValue is stored as NULL just like Nothing. The integer and decimal columns
            ' have no such sentinel check here, so Integer.MinValue is inserted as that number.
            If x_stockpenaltyhistory.CalculatedOn IsNot Nothing AndAlso x_stockpenaltyhistory.CalculatedOn.Value <> DateTime.MinValue Then
                objectValue = x_stockpenaltyhistory.CalculatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CalculatedOn"), DbType.DateTime, objectValue)

            If x_stockpenaltyhistory.DoPost IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.DoPost
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.PassedBy IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.PassedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.LedgerId IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.LedgerId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.CreatedBy IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.CreatedOn IsNot Nothing AndAlso x_stockpenaltyhistory.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = x_stockpenaltyhistory.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If x_stockpenaltyhistory.LastModifiedBy IsNot Nothing Then
                objectValue = x_stockpenaltyhistory.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            If x_stockpenaltyhistory.LastModifiedOn IsNot Nothing AndAlso x_stockpenaltyhistory.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = x_stockpenaltyhistory.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            ' Any database failure is rethrown to the caller after the Finally block has run, and
            ' the ByRef id then keeps whatever value it held before the call.
            Try
                'STEP 4 & 5: Execute the query and Process the results (if required)
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the scope_identity value, which CInt converts to
                    ' Integer before it is written back through the ByRef parameter.
                    StockPenaltyHistoryId = CInt(db.ExecuteScalar(cmd))
                Else
                    ' Passing the transaction makes the command run on the transaction's
                    ' connection, so the insert commits or rolls back together with the caller's
                    ' other work.
                    StockPenaltyHistoryId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                'log the exception
                Throw ex
            Finally
                ' The connection is this method's to close only when no transaction was given;
                ' with a transaction it belongs to the caller's unit of work and must stay open.
                ' The Nothing and Open checks turn the close into a no-op when the library has
                ' already released the connection or never attached one.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try


        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' These overloads forward to the full Update with Nothing criteria, so the row is found by
        ''' the model's StockPenaltyHistoryId. The connection string is the default and there is no
        ''' transaction unless one is passed.
        ''' </summary>
        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory) As Integer
            Update = Update(x_stockpenaltyhistory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_stockpenaltyhistory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(x_stockpenaltyhistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria is raw SQL placed after WHERE, for example "AccountId = 7". Every matching
        ''' row then receives the same SET values, and the model's StockPenaltyHistoryId is ignored.
        ''' </summary>
        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal criteria As String) As Integer
            Update = Update(x_stockpenaltyhistory, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(x_stockpenaltyhistory, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(x_stockpenaltyhistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the x_StockPenaltyHistory table using a DbTransaction if specified.
        ''' </summary>
        Public Shared Function Update(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'derive the connection string name
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                'create the instance of the Database object to connect to the default database
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                'create the instance of the Database object to connect to the specified database
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            'constructing the dynamic sql query on the fly
            Dim sqlQuery As New StringBuilder

            ' The SET list includes only properties that are not Nothing, so a Nothing property
            ' leaves its column unchanged. This is the opposite of Insert, where Nothing writes
            ' NULL.
            If x_stockpenaltyhistory.AccountId IsNot Nothing Then
                ' A comma is added only when the builder already holds an assignment. Example:
                ' with only Amount and LedgerId set, the text becomes "Amount = @Amount, LedgerId
                ' = @LedgerId" with no leading comma.
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_stockpenaltyhistory.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If

            If x_stockpenaltyhistory.MonthPenalty IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("MonthPenalty = {0}", db.BuildParameterName("MonthPenalty"))
            End If

            If x_stockpenaltyhistory.YearPenalty IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("YearPenalty = {0}", db.BuildParameterName("YearPenalty"))
            End If

            If x_stockpenaltyhistory.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            ' Unlike Insert, a date equal to Date.MinValue is still placed in the SET list; the
            ' parameter step below turns it into NULL.
            If x_stockpenaltyhistory.CalculatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CalculatedOn = {0}", db.BuildParameterName("CalculatedOn"))
            End If

            If x_stockpenaltyhistory.DoPost IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("DoPost = {0}", db.BuildParameterName("DoPost"))
            End If

            If x_stockpenaltyhistory.PassedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            If x_stockpenaltyhistory.LedgerId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
            End If

            If x_stockpenaltyhistory.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_stockpenaltyhistory.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_stockpenaltyhistory.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_stockpenaltyhistory.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            ' With no properties set there is nothing to update, so 0 is returned without touching
            ' the database. This check runs before the WHERE clause and the UPDATE prefix are
            ' added, so the length counts only assignments.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Empty criteria targets one row by key, and its parameter is added at the end.
            ' Otherwise the criteria text is appended as given and no key parameter is created.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  StockPenaltyHistoryId = {0}", db.BuildParameterName("StockPenaltyHistoryId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' The statement prefix is inserted last, at position 0, so the empty check above could
            ' rely on the builder's length. Continuing the example, the full text is "update
            ' x_StockPenaltyHistory set Amount = @Amount, LedgerId = @LedgerId  where
            ' StockPenaltyHistoryId = @StockPenaltyHistoryId".
            sqlQuery.Insert(0, "update x_StockPenaltyHistory set ")

            'STEP 2: Preparing the query
            cmd = db.GetSqlStringCommand(sqlQuery.ToString)

            'STEP 3: Add the parameters for the query

            If x_stockpenaltyhistory.AccountId IsNot Nothing Then
                ' Parameters are added under exactly the same conditions as the SET entries, so
                ' each placeholder gets one parameter. A value equal to its type's MinValue asks
                ' for NULL: AccountId = Integer.MinValue sets the column to NULL, while AccountId
                ' = Nothing leaves it out of the statement entirely.
                If x_stockpenaltyhistory.AccountId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_stockpenaltyhistory.AccountId)
                End If
            End If
            If x_stockpenaltyhistory.Amount IsNot Nothing Then
                ' Decimal.MinValue plays the same role for Amount: it writes NULL to the column.
                If x_stockpenaltyhistory.Amount = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, x_stockpenaltyhistory.Amount)
                End If
            End If
            If x_stockpenaltyhistory.MonthPenalty IsNot Nothing Then
                If x_stockpenaltyhistory.MonthPenalty = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MonthPenalty"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MonthPenalty"), DbType.Int32, x_stockpenaltyhistory.MonthPenalty)
                End If
            End If
            If x_stockpenaltyhistory.YearPenalty IsNot Nothing Then
                If x_stockpenaltyhistory.YearPenalty = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("YearPenalty"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("YearPenalty"), DbType.Int32, x_stockpenaltyhistory.YearPenalty)
                End If
            End If
            If x_stockpenaltyhistory.EnteredBy IsNot Nothing Then
                If x_stockpenaltyhistory.EnteredBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_stockpenaltyhistory.EnteredBy)
                End If
            End If
            If x_stockpenaltyhistory.CalculatedOn IsNot Nothing Then
                ' Date.MinValue is sent as NULL, the same date that Insert would also have stored
                ' as NULL.
                If x_stockpenaltyhistory.CalculatedOn = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CalculatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CalculatedOn"), DbType.DateTime, x_stockpenaltyhistory.CalculatedOn)
                End If
            End If
            If x_stockpenaltyhistory.DoPost IsNot Nothing Then
                If x_stockpenaltyhistory.DoPost = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DoPost"), DbType.Int32, x_stockpenaltyhistory.DoPost)
                End If
            End If
            If x_stockpenaltyhistory.PassedBy IsNot Nothing Then
                If x_stockpenaltyhistory.PassedBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, x_stockpenaltyhistory.PassedBy)
                End If
            End If
            If x_stockpenaltyhistory.LedgerId IsNot Nothing Then
                If x_stockpenaltyhistory.LedgerId = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LedgerId"), DbType.Int32, x_stockpenaltyhistory.LedgerId)
                End If
            End If
            If x_stockpenaltyhistory.CreatedBy IsNot Nothing Then
                If x_stockpenaltyhistory.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_stockpenaltyhistory.CreatedBy)
                End If
            End If
            If x_stockpenaltyhistory.CreatedOn IsNot Nothing Then
                If x_stockpenaltyhistory.CreatedOn = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_stockpenaltyhistory.CreatedOn)
                End If
            End If
            If x_stockpenaltyhistory.LastModifiedBy IsNot Nothing Then
                If x_stockpenaltyhistory.LastModifiedBy = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_stockpenaltyhistory.LastModifiedBy)
                End If
            End If
            If x_stockpenaltyhistory.LastModifiedOn IsNot Nothing Then
                If x_stockpenaltyhistory.LastModifiedOn = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_stockpenaltyhistory.LastModifiedOn)
                End If
            End If
            ' The key is bound only when the WHERE clause built above refers to it; with a
            ' criteria string this parameter would have no placeholder.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("StockPenaltyHistoryId"), DbType.Int32, x_stockpenaltyhistory.StockPenaltyHistoryId)
            End If

            Try
                'STEP 4 & 5: Execute the query and Process the results (if required)
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed, and that number becomes
                    ' the result. A result of 0 means no row matched the key or the criteria.
                    Update = db.ExecuteNonQuery(cmd)
                Else
                    Update = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                'log the exception
                Throw ex
            Finally
                ' The connection is closed under the same rule as in Insert: only when no
                ' transaction was supplied.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Function


#End Region

#Region "Delete Methods"


        ''' <summary>
        ''' These three overloads delete by the model's StockPenaltyHistoryId with Nothing as the
        ''' criteria, so the model must not be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory) As Integer
            Delete = Delete(x_stockpenaltyhistory, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(x_stockpenaltyhistory, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(x_stockpenaltyhistory, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria overloads pass Nothing for the model. The criteria must therefore be
        ''' non-empty, because the key path reads StockPenaltyHistoryId from the model.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method delete records from the x_StockPenaltyHistory table using a DbTransaction if specified.
        ''' </summary>
        Public Shared Function Delete(ByVal x_stockpenaltyhistory As x_StockPenaltyHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'derive the connection string name
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                'create the instance of the Database object to connect to the default database
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                'create the instance of the Database object to connect to the specified database
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlQuery As New StringBuilder

            sqlQuery.AppendFormat("delete from x_StockPenaltyHistory")


            ' Empty criteria gives "delete from x_StockPenaltyHistory where StockPenaltyHistoryId
            ' =  @StockPenaltyHistoryId" with an @-prefix provider, which matches the single
            ' parameter added below.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where StockPenaltyHistoryId =  {0}", db.BuildParameterName("StockPenaltyHistoryId"))
            Else
                ' The criteria text is used as given, so a criteria such as "LedgerId = 3" removes
                ' every matching row in one statement.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            'STEP 2: Preparing the query
            cmd = db.GetSqlStringCommand(sqlQuery.ToString)

            'STEP 3: Add the parameters for the query

            If String.IsNullOrEmpty(criteria) Then
                ' Only the key path binds a parameter, and it reads the id from the model.
                db.AddInParameter(cmd, db.BuildParameterName("StockPenaltyHistoryId"), DbType.Int32, x_stockpenaltyhistory.StockPenaltyHistoryId)
            End If

            Try
                'STEP 4 & 5: Execute the query and Process the results (if required)
                If transaction Is Nothing Then
                    ' The result is the number of rows removed, or 0 when nothing matched.
                    Delete = db.ExecuteNonQuery(cmd)
                Else
                    Delete = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                'log the exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "RetrieveAll Methods"

        ''' <summary>
        ''' Both shorter Retrieve overloads and RetrieveByKey end up here. An empty
        ''' connectionStringName uses the ConfigManager default, as in the other methods.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_StockPenaltyHistory)
            'sql query
            Dim sqlQuery As String = "select * from x_StockPenaltyHistory"
            ' Empty criteria returns every row of the table. Otherwise the text is appended as
            ' given, so it must be valid SQL over this table's columns.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery &= " where " + criteria
            End If

            'derive the connection string name
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                'create the instance of the Database object to connect to the default database
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                'create the instance of the Database object to connect to the specified database
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                ' Return evaluates BuildList first, so every row is already read into the list
                ' before Finally closes the reader.
                Return BuildList(dataReader)
            Catch ex As Exception
                'log the exception
                Throw ex
            Finally
                ' The reader is still Nothing if ExecuteReader itself threw, which is why it is
                ' checked before closing.
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Uses the default connection and no filter, so it returns all rows.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_StockPenaltyHistory)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_StockPenaltyHistory)
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region "RetrieveByPK Methods"

        Public Shared Function RetrieveByKey(ByVal stockpenaltyhistoryid As Integer, ByVal connectionStringName As String) As x_StockPenaltyHistory
            ' The integer key is formatted into the criteria text. For example, 42 gives
            ' "StockPenaltyHistoryId = 42" and the query "select * from x_StockPenaltyHistory
            ' where StockPenaltyHistoryId = 42".
            Dim x_stockpenaltyhistoryList As List(Of x_StockPenaltyHistory) = Retrieve(String.Format("StockPenaltyHistoryId = {0}", stockpenaltyhistoryid), connectionStringName)
            ' No match yields Nothing. If several rows matched, only the first one read is
            ' returned.
            If x_stockpenaltyhistoryList.Count = 0 Then
                Return Nothing
            End If
            Return x_stockpenaltyhistoryList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal stockpenaltyhistoryid As Integer) As x_StockPenaltyHistory
            Return RetrieveByKey(stockpenaltyhistoryid, String.Empty)
        End Function

#End Region

#Region "BuildList and BuildModel Methods"

        ''' <summary>
        ''' Reads forward through the reader and makes one new model per row, so the list keeps the
        ''' order in which the database returned the rows. Columns are looked up by name, so the
        ''' result set must contain every column read here or the indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_StockPenaltyHistory)
            Dim x_stockpenaltyhistoryList As New List(Of x_StockPenaltyHistory)
            Dim x_stockpenaltyhistory As x_StockPenaltyHistory
            ' Read returns False once the rows run out, so an empty result set yields an empty
            ' list, not Nothing.
            While dataReader.Read()
                x_stockpenaltyhistory = New x_StockPenaltyHistory()

                ' A NULL column is skipped, leaving the property at whatever a newly constructed
                ' model holds. Non-null values are cast directly, so the column types must convert
                ' to Integer, Decimal or Date.
                If Not IsDBNull(dataReader("StockPenaltyHistoryId")) Then
                    x_stockpenaltyhistory.StockPenaltyHistoryId = CType(dataReader("StockPenaltyHistoryId"), Integer)
                End If
                If Not IsDBNull(dataReader("AccountId")) Then
                    x_stockpenaltyhistory.AccountId = CType(dataReader("AccountId"), Integer)
                End If
                If Not IsDBNull(dataReader("Amount")) Then
                    x_stockpenaltyhistory.Amount = CType(dataReader("Amount"), Decimal)
                End If
                If Not IsDBNull(dataReader("MonthPenalty")) Then
                    x_stockpenaltyhistory.MonthPenalty = CType(dataReader("MonthPenalty"), Integer)
                End If
                If Not IsDBNull(dataReader("YearPenalty")) Then
                    x_stockpenaltyhistory.YearPenalty = CType(dataReader("YearPenalty"), Integer)
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    x_stockpenaltyhistory.EnteredBy = CType(dataReader("EnteredBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CalculatedOn")) Then
                    x_stockpenaltyhistory.CalculatedOn = CType(dataReader("CalculatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("DoPost")) Then
                    x_stockpenaltyhistory.DoPost = CType(dataReader("DoPost"), Integer)
                End If
                If Not IsDBNull(dataReader("PassedBy")) Then
                    x_stockpenaltyhistory.PassedBy = CType(dataReader("PassedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LedgerId")) Then
                    x_stockpenaltyhistory.LedgerId = CType(dataReader("LedgerId"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_stockpenaltyhistory.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_stockpenaltyhistory.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_stockpenaltyhistory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_stockpenaltyhistory.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If

                x_stockpenaltyhistoryList.Add(x_stockpenaltyhistory)
            End While

            Return x_stockpenaltyhistoryList

        End Function

#End Region

#Region "Other Functions"

        ''' <summary>
        ''' Maps each DataRow to a model by reflection. Every public property of
        ''' x_StockPenaltyHistory needs a column of the same name in the table, and each column
        ''' value must be assignable to its property's type, or the row indexer or SetValue throws.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_StockPenaltyHistory)

            ' An empty table returns Nothing rather than an empty list, unlike BuildList, so
            ' callers must check for Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim x_stockpenaltyhistoryList As New List(Of x_StockPenaltyHistory)
            Dim dr As DataRow
            Dim e As x_StockPenaltyHistory = New x_StockPenaltyHistory
            ' The property list is read once from a throwaway instance and reused for every row.
            Dim properties As Reflection.PropertyInfo() = e.GetType.GetProperties()

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' Each row gets its own new model, so the entries in the list never share state.
                e = New x_StockPenaltyHistory()


                For Each [property] As Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing on the property. Any other value is assigned exactly
                    ' as the table holds it, with no conversion.
                    If dr([property].Name) Is DBNull.Value Then
                        [property].SetValue(e, Nothing, Nothing)
                    Else
                        [property].SetValue(e, dr([property].Name), Nothing)
                    End If
                Next

                x_stockpenaltyhistoryList.Add(e)
            Next
            e = Nothing
            properties = Nothing

            Return x_stockpenaltyhistoryList

        End Function


        ''' <summary>
        ''' Builds a DataTable with one column per public property of the model and one row per list
        ''' entry. ToListOfObjects can read such a table back because the column names are the
        ''' property names.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_stockpenaltyhistoryList As List(Of x_StockPenaltyHistory)) As DataTable

            ' An empty list returns Nothing; at least one element is needed, because the property
            ' list is read from the first one.
            If x_stockpenaltyhistoryList.Count = 0 Then
                Return Nothing
            End If

            Dim properties As Reflection.PropertyInfo() = x_stockpenaltyhistoryList(0).GetType.GetProperties
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As Reflection.PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so for a generic property type the type
                ' argument is taken from the type's name. Example: Nullable(Of Integer) prints as
                ' System.Nullable`1[System.Int32]. The text from the first bracket, with the
                ' brackets removed, is System.Int32, which Type.GetType resolves
                ' case-insensitively without throwing.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' A non-generic property type is used as the column type directly.
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i = i + 1
            End While
            i = 0
            While i < x_stockpenaltyhistoryList.Count
                Dim x_stockpenaltyhistory As x_StockPenaltyHistory = x_stockpenaltyhistoryList(i)
                Dim dr As DataRow = dt.NewRow
                Dim j As Integer = 0
                While j < properties.Length
                    Dim [property] As Reflection.PropertyInfo = properties(j)
                    ' Nothing becomes DBNull.Value so the DataRow accepts it; other values are
                    ' stored as the property returns them.
                    If [property].GetValue(x_stockpenaltyhistory, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(x_stockpenaltyhistory, Nothing)
                    End If
                    j = j + 1
                End While
                ' Rows are appended in list order, so row i of the table matches element i of the
                ' list.
                dt.Rows.Add(dr)
                i = i + 1
            End While
            Return dt

        End Function

#End Region

    End Class
End Namespace
