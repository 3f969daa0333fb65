#Region "Namespace Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Linq
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Data access class for "x_dailydepositledger" table.
    ''' </summary>
    Public Class x_DailyDepositLedgerDalc
        ''' <summary>
        ''' Each of the seven short Insert overloads fills in defaults and forwards to the
        ''' four-argument Insert. A missing transaction becomes Nothing. A missing connection string
        ''' name becomes String.Empty, which that method replaces with
        ''' ConfigManager.ConnectionStringName. Overloads without a ByRef id pass a local variable
        ''' that receives the new key and is then dropped, so callers that need the generated
        ''' DailyDepositLedgerId must use an overload that takes it ByRef.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger)
            ' call overloaded method
            Dim DailyDepositLedgerId As Integer = 0
            ' Nothing for the transaction makes the insert run on its own connection, which the
            ' full Insert closes again in its Finally block.
            Insert(x_dailydepositledger, Nothing, String.Empty, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' Works like the one-argument form but uses a named connection string; an empty or Nothing
        ''' name still falls back to the configured default.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal connectionStringName As String)
            ' call overloaded method
            Dim DailyDepositLedgerId As Integer = 0
            ' The local DailyDepositLedgerId receives the identity of the new row, but it goes out
            ' of scope when this overload returns.
            Insert(x_dailydepositledger, Nothing, connectionStringName, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' After the call, DailyDepositLedgerId holds the identity value the database produced for
        ''' the new row, for example 105 if that was the next identity.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByRef DailyDepositLedgerId As Integer)
            ' call overloaded method
            Insert(x_dailydepositledger, Nothing, String.Empty, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' Passes the caller's variable straight through, so the new key lands in it as it does for
        ''' the overload above.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal connectionStringName As String, ByRef DailyDepositLedgerId As Integer)
            ' call overloaded method
            Insert(x_dailydepositledger, Nothing, connectionStringName, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' With a transaction the insert joins the caller's unit of work, and the connection is
        ''' left open so the caller can commit or roll back. The returned id names a row that
        ''' disappears again if the transaction is rolled back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction, ByRef DailyDepositLedgerId As Integer)
            ' call overloaded method
            Insert(x_dailydepositledger, transaction, String.Empty, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' Both a transaction and a connection string name are supplied here; only the generated id
        ''' is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' call overloaded method
            Dim DailyDepositLedgerId As Integer = 0
            Insert(x_dailydepositledger, transaction, connectionStringName, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection string and discards the
        ''' generated id.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction)
            ' call overloaded method
            Dim DailyDepositLedgerId As Integer = 0
            Insert(x_dailydepositledger, transaction, String.Empty, DailyDepositLedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DailyDepositLedgerId As Integer)

            ' EntLib ver 3.1: -----------
            Dim db As Database
            ' Both Nothing and "" select the default connection string name from ConfigManager, so
            ' passing String.Empty is how every short overload asks for the default database.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' The name must match a connection string that the Enterprise Library
                ' DatabaseFactory can resolve; otherwise CreateDatabase throws before any SQL is
                ' built.
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' -------------------------------------

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim paramValue As Object

            ' The statement lists fifteen data columns in a fixed order, then the same fifteen
            ' placeholders in the same order. DailyDepositLedgerId is not written, because its
            ' value is read back afterwards through scope_identity.
            Dim sqlCommandBuilder As StringBuilder = New StringBuilder()
            sqlCommandBuilder.Append("insert into x_DailyDepositLedger(")
            ' Column names are bracketed as SQL Server identifiers. A column added to the table
            ' must be added here, to the placeholder list below and to the parameter list, keeping
            ' all three in step.
            sqlCommandBuilder.Append("[DailyAgentId], [DailyAgentAccountId], [TransactionDate], [TransactionAmount], [Remarks], [TransactionType], [Mode], [OrgElementId], [Balance], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommandBuilder.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, so on SQL Server "DailyAgentId"
            ' becomes "@DailyAgentId". The same call is used when the parameter is added, which
            ' keeps the placeholder text and the parameter name identical.
            sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("DailyAgentId"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("DailyAgentAccountId"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Mode"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("Balance"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            ' Closes the values list; the placeholder count written above must equal the fifteen
            ' columns named in the column list.
            sqlCommandBuilder.Append(")")

            ' For Insert Case we are returning the identity value
            sqlCommandBuilder.Append(" select scope_identity()")

            ' The finished text is one batch of two statements, for example "insert into
            ' x_DailyDepositLedger([DailyAgentId], ...) values( @DailyAgentId, ...) select
            ' scope_identity()". The second statement returns the identity created by this insert
            ' in the same scope, which ExecuteScalar reads as the first column of the first row.
            sqlCommand = sqlCommandBuilder.ToString()

            ' EntLib ver 3.1: -----------
            dbCommand = db.GetSqlStringCommand(sqlCommand)
            ' -------------------------------------


            If x_dailydepositledger.DailyAgentId.HasValue Then
                ' HasValue chooses between the entity's value and DBNull.Value; a present value is
                ' passed as it is, with no marker values turned into NULL for integers.
                paramValue = x_dailydepositledger.DailyAgentId
            Else
                paramValue = DBNull.Value
            End If
            ' Every placeholder written above gets exactly one parameter here, added in the same
            ' column order. If one were missing, SQL Server would reject the batch because the
            ' variable is not declared.
            db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentId"), DbType.Int32, paramValue)

            If x_dailydepositledger.DailyAgentAccountId.HasValue Then
                paramValue = x_dailydepositledger.DailyAgentAccountId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, paramValue)

            ' A TransactionDate of DateTime.MinValue is treated like a missing date and stored as
            ' NULL. DbType.DateTime maps to the SQL Server datetime type, whose range begins long
            ' after DateTime.MinValue, so that value could not be sent as a date.
            If x_dailydepositledger.TransactionDate.HasValue AndAlso x_dailydepositledger.TransactionDate.Value <> DateTime.MinValue Then
                paramValue = x_dailydepositledger.TransactionDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)

            If x_dailydepositledger.TransactionAmount.HasValue Then
                ' The amount is bound as DbType.Decimal exactly as held in the entity; any sign or
                ' zero is written unchanged.
                paramValue = x_dailydepositledger.TransactionAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, paramValue)

            ' Remarks is a reference type, so the test is for Nothing rather than HasValue. An
            ' empty string is not Nothing and is stored as an empty string, not as NULL.
            If Not x_dailydepositledger.Remarks Is Nothing Then
                paramValue = x_dailydepositledger.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            ' TransactionType is bound as DbType.Boolean, which SQL Server receives as a bit
            ' value.
            If x_dailydepositledger.TransactionType.HasValue Then
                paramValue = x_dailydepositledger.TransactionType
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Boolean, paramValue)

            If x_dailydepositledger.Mode.HasValue Then
                paramValue = x_dailydepositledger.Mode
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, paramValue)

            If x_dailydepositledger.OrgElementId.HasValue Then
                paramValue = x_dailydepositledger.OrgElementId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)

            ' Balance is taken from the entity as given; this method does not compute it from
            ' TransactionAmount or from earlier rows, so the caller is responsible for its value.
            If x_dailydepositledger.Balance.HasValue Then
                paramValue = x_dailydepositledger.Balance
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, paramValue)

            If x_dailydepositledger.EnteredBy.HasValue Then
                paramValue = x_dailydepositledger.EnteredBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

            If x_dailydepositledger.PassedBy.HasValue Then
                paramValue = x_dailydepositledger.PassedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, paramValue)

            If x_dailydepositledger.CreatedBy.HasValue Then
                paramValue = x_dailydepositledger.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' CreatedOn follows the TransactionDate rule: no value or DateTime.MinValue becomes
            ' NULL. The method does not fill the audit columns itself, so callers set CreatedBy
            ' and CreatedOn before calling.
            If x_dailydepositledger.CreatedOn.HasValue AndAlso x_dailydepositledger.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = x_dailydepositledger.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If x_dailydepositledger.LastModifiedBy.HasValue Then
                paramValue = x_dailydepositledger.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            ' LastModifiedOn uses the same MinValue-to-NULL rule as the other two date columns.
            If x_dailydepositledger.LastModifiedOn.HasValue AndAlso x_dailydepositledger.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = x_dailydepositledger.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                ' Without a transaction the Enterprise Library supplies a connection for this one
                ' call. With a transaction, the command runs on the transaction's connection and
                ' becomes part of the caller's uncommitted work.
                If transaction Is Nothing Then
                    ' scope_identity() yields a numeric value that arrives boxed as Decimal, and
                    ' CInt converts it to Integer; for example, 105D becomes 105.
                    DailyDepositLedgerId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' The transaction overload of ExecuteScalar uses the transaction's own
                    ' connection, so dbCommand.Connection refers to the caller's connection
                    ' afterwards.
                    DailyDepositLedgerId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. With a transaction, the
                ' connection belongs to the caller and must stay open until commit or rollback;
                ' closing it here would break later commands in that transaction.
                If transaction Is Nothing Then
                    ' Connection is checked for Nothing before its State is read, because a
                    ' NullReferenceException thrown inside Finally would replace any exception
                    ' already on its way out.
                    If Not dbCommand.Connection Is Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub


        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, Nothing, Nothing, String.Empty)
            ' Passing Nothing as criteria makes the full Update match the row by the entity's
            ' DailyDepositLedgerId, so the entity's key must already be set.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, Nothing, transaction, String.Empty)
            ' This is the same key-based update run inside the caller's transaction, which keeps
            ' the connection open after the call.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, Nothing, transaction, connectionStringName)
            ' Key-based update inside a transaction with an explicit connection string name; the
            ' argument order of the full overload is entity, criteria, transaction, name.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal criteria As String) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, criteria, Nothing, String.Empty)
            ' With a non-empty criteria the entity's key is ignored. Every row matching the
            ' criteria gets the same column values, so the return value can be greater than 1.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, criteria, Nothing, connectionStringName)
            ' Criteria-based update on a named connection, outside any transaction.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' call overloaded method
            Dim result As Integer = Update(x_dailydepositledger, criteria, transaction, String.Empty)
            ' Criteria-based update inside the caller's transaction, on the default connection
            ' string.
            Return result
        End Function

        ''' <summary>
        ''' Updates a record in the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Update(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Create instance of Enterprise Library Database class.
            ' For EntLib ver 3.1---
            Dim db As Database
            ' Empty or Nothing selects ConfigManager.ConnectionStringName, the same rule Insert
            ' uses.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' -----------------------------------------------

            ' Set the columns to be updated in the specified row(s).
            Dim dbCommand As DbCommand
            ' The SET list is built first without the "update ... set" prefix, so an empty builder
            ' later means that no column has a value. The prefix is inserted at position 0 only
            ' after that check.
            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' A column appears in the SET list only when its field has a value. A field with no
            ' value leaves that column unchanged in the database, which lets a partly filled
            ' entity update only some columns.
            If x_dailydepositledger.DailyAgentId.HasValue Then
                ' A comma is written before every column except the first, detected by the builder
                ' still being empty. For example, with only Mode and Balance set, the list becomes
                ' "Mode = @Mode, Balance = @Balance".
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DailyAgentId = {0}", db.BuildParameterName("DailyAgentId"))
            End If

            If x_dailydepositledger.DailyAgentAccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("DailyAgentAccountId = {0}", db.BuildParameterName("DailyAgentAccountId"))
            End If

            ' Unlike in Insert, a TransactionDate of DateTime.MinValue is still included here and
            ' turned into NULL when its parameter is added. So MinValue means "set to NULL", while
            ' no value means "leave as is".
            If x_dailydepositledger.TransactionDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If

            If x_dailydepositledger.TransactionAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
            End If

            ' Through this method, Remarks can only be changed, never set to NULL. Nothing leaves
            ' the column as is, and no marker string maps to NULL.
            If Not x_dailydepositledger.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            ' TransactionType has no marker value because a Boolean has none to spare; it is
            ' either set to True or False or left unchanged.
            If x_dailydepositledger.TransactionType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
            End If

            If x_dailydepositledger.Mode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Mode = {0}", db.BuildParameterName("Mode"))
            End If

            If x_dailydepositledger.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If x_dailydepositledger.Balance.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
            End If

            If x_dailydepositledger.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If x_dailydepositledger.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            If x_dailydepositledger.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' CreatedOn is updated like any other column when it has a value, so a caller that
            ' reloads and resaves an entity rewrites its creation audit fields too.
            If x_dailydepositledger.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_dailydepositledger.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_dailydepositledger.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no field has a value, nothing is sent to the database and 0 is returned. This
            ' is the same result as an update that matched no rows, so the return value alone
            ' cannot tell the two cases apart.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Set the WHERE clause to choose which row(s) to update
            If String.IsNullOrEmpty(criteria) Then
                ' The default WHERE uses the key placeholder. Its parameter is added near the end
                ' under the same IsNullOrEmpty(criteria) test, so the two always appear together.
                sqlCommand.AppendFormat("  where  DailyDepositLedgerId = {0}", db.BuildParameterName("DailyDepositLedgerId"))
            Else
                ' criteria is appended as raw SQL after "where" and must be a complete condition
                ' on this table's columns, for example "OrgElementId = 3 and Mode = 1". It cannot
                ' refer to a parameter, because none is added for it.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' Empty column value can not have sql, in order to avoid error
            ' This happens mostly when the column is date / numeric
            sqlCommand.Insert(0, "update x_DailyDepositLedger set ")
            ' Example finished text on SQL Server, for an entity with DailyDepositLedgerId 7 and
            ' only Balance set: "update x_DailyDepositLedger set Balance = @Balance  where
            ' DailyDepositLedgerId = @DailyDepositLedgerId".
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Parameters are added under exactly the HasValue and Nothing tests used for the SET
            ' list, so every placeholder has a parameter and no unused parameter is sent. Changing
            ' one test without the other breaks this pairing.
            If x_dailydepositledger.DailyAgentId.HasValue Then
                ' Integer.MinValue is the marker for "set this column to NULL". For example,
                ' DailyAgentId = Integer.MinValue keeps "DailyAgentId = @DailyAgentId" in the
                ' statement and binds DBNull.Value to it.
                If x_dailydepositledger.DailyAgentId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentId"), DbType.Int32, x_dailydepositledger.DailyAgentId)
                End If
            End If

            If x_dailydepositledger.DailyAgentAccountId.HasValue Then
                If x_dailydepositledger.DailyAgentAccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DailyAgentAccountId"), DbType.Int32, x_dailydepositledger.DailyAgentAccountId)
                End If
            End If

            If x_dailydepositledger.TransactionDate.HasValue Then
                ' DateTime.MinValue becomes NULL here; any other date is written as given.
                If x_dailydepositledger.TransactionDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_dailydepositledger.TransactionDate)
                End If
            End If

            If x_dailydepositledger.TransactionAmount.HasValue Then
                ' For decimals the marker is Decimal.MinValue; any other amount, including 0 or a
                ' negative one, is written as given.
                If x_dailydepositledger.TransactionAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_dailydepositledger.TransactionAmount)
                End If
            End If

            If Not x_dailydepositledger.Remarks Is Nothing Then
                ' Any non-Nothing string, including "", is written as the new Remarks.
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_dailydepositledger.Remarks)
            End If

            If x_dailydepositledger.TransactionType.HasValue Then
                ' TransactionType gets no marker check; the Boolean value is bound directly.
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Boolean, x_dailydepositledger.TransactionType)
            End If

            If x_dailydepositledger.Mode.HasValue Then
                If x_dailydepositledger.Mode.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, x_dailydepositledger.Mode)
                End If
            End If

            If x_dailydepositledger.OrgElementId.HasValue Then
                If x_dailydepositledger.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_dailydepositledger.OrgElementId)
                End If
            End If

            If x_dailydepositledger.Balance.HasValue Then
                ' Balance follows the decimal marker rule: Decimal.MinValue writes NULL and
                ' anything else is stored unchanged.
                If x_dailydepositledger.Balance.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, x_dailydepositledger.Balance)
                End If
            End If

            If x_dailydepositledger.EnteredBy.HasValue Then
                If x_dailydepositledger.EnteredBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_dailydepositledger.EnteredBy)
                End If
            End If

            If x_dailydepositledger.PassedBy.HasValue Then
                If x_dailydepositledger.PassedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_dailydepositledger.PassedBy)
                End If
            End If

            If x_dailydepositledger.CreatedBy.HasValue Then
                If x_dailydepositledger.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_dailydepositledger.CreatedBy)
                End If
            End If

            If x_dailydepositledger.CreatedOn.HasValue Then
                If x_dailydepositledger.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_dailydepositledger.CreatedOn)
                End If
            End If

            If x_dailydepositledger.LastModifiedBy.HasValue Then
                If x_dailydepositledger.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_dailydepositledger.LastModifiedBy)
                End If
            End If

            If x_dailydepositledger.LastModifiedOn.HasValue Then
                If x_dailydepositledger.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_dailydepositledger.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is added last. SQL Server matches parameters by name, so the
                ' order in which they are added need not follow their order in the text.
                db.AddInParameter(dbCommand, db.BuildParameterName("DailyDepositLedgerId"), DbType.Int32, x_dailydepositledger.DailyDepositLedgerId)
            End If
            Try
                ' Execute the query
                Dim ret As Integer = 0
                ' ExecuteNonQuery returns the number of rows affected, which Update passes back
                ' unchanged. With the key-based WHERE, this is 0 when no row has that key.
                If transaction Is Nothing Then
                    ret = db.ExecuteNonQuery(dbCommand)
                Else
                    ret = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return ret
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the connection, if transaction is null
                If transaction Is Nothing Then
                    ' As in Insert, the connection is closed only when no transaction was passed,
                    ' because a transaction's connection must outlive this call.
                    If Not dbCommand.Connection Is Nothing Then
                        ' Test whether the connection is open and if so, close it...
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes a record from the "x_dailydepositledger" table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailydepositledger As x_DailyDepositLedger) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(x_dailydepositledger, Nothing, Nothing, String.Empty)
            ' The entity-based Delete uses only the entity's DailyDepositLedgerId; all other
            ' fields are ignored.
            Return result
        End Function

        ''' <summary>
        ''' Deletes a record from the "x_dailydepositledger" table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(x_dailydepositledger, Nothing, transaction, String.Empty)
            ' Key-based delete inside the caller's transaction; the row stays until the caller
            ' commits.
            Return result
        End Function

        ''' <summary>
        ''' Deletes a record from the "x_dailydepositledger" table by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(x_dailydepositledger, Nothing, transaction, connectionStringName)
            ' Key-based delete with an explicit connection string name and transaction.
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the "x_dailydepositledger" table by a criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            ' The criteria overloads pass Nothing for the entity, so the criteria must be
            ' non-empty. With an empty criteria, the full Delete reads the key from that Nothing
            ' entity and throws NullReferenceException before anything is deleted.
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the "x_dailydepositledger" table by a criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            ' Criteria-based delete on a named connection, outside any transaction.
            Return result
        End Function

        ''' <summary>
        ''' Deletes records from the "x_dailydepositledger" table by a criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' call overloaded method
            Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            ' Criteria-based delete inside the caller's transaction.
            Return result
        End Function

        ''' <summary>
        ''' Deletes a record from the "x_dailydepositledger" table by a criteria or by a composite primary key.
        ''' </summary>
        Public Shared Function Delete(ByVal x_dailydepositledger As x_DailyDepositLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Create instance of Enterprise Library Database class.
            ' For EntLib ver 3.1---
            Dim db As Database
            ' Same connection-string fallback as Insert and Update.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' -----------------------------------------------

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()
            ' The statement is "delete from x_DailyDepositLedger" followed by exactly one WHERE
            ' clause, so every delete carries a condition. A criteria that is true for every row,
            ' such as "1 = 1", still removes them all.
            sqlCommand.AppendFormat("delete from x_DailyDepositLedger")
            If String.IsNullOrEmpty(criteria) Then
                ' For key 7, this gives "delete from x_DailyDepositLedger where
                ' DailyDepositLedgerId =  @DailyDepositLedgerId" with 7 bound as Int32.
                sqlCommand.AppendFormat(" where DailyDepositLedgerId =  {0}", db.BuildParameterName("DailyDepositLedgerId"))
            Else
                ' criteria is placed verbatim after " where ", so pass only the condition, without
                ' the keyword.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' This test repeats the one above so that the key parameter exists exactly when its
            ' placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DailyDepositLedgerId"), DbType.Int32, x_dailydepositledger.DailyDepositLedgerId)
            End If
            Try
                Dim ret As Integer = 0
                If transaction Is Nothing Then
                    ret = db.ExecuteNonQuery(dbCommand)
                Else
                    ret = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' Returns the number of rows deleted: 0 or 1 for a key, and any count for a
                ' criteria.
                Return ret
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the connection, if transaction is null
                If transaction Is Nothing Then
                    ' Closes the connection only when this call owned it, that is, when no
                    ' transaction was passed.
                    If Not dbCommand.Connection Is Nothing Then
                        ' Test whether the connection is open and if so, close it...
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves records from the "x_dailydepositledger" table by a criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DailyDepositLedger)
            ' select * returns every column, and BuildList reads each of the sixteen columns it
            ' needs by name. The table must keep those names for the read to succeed.
            Dim sqlQuery As String = "select * from x_DailyDepositLedger"
            If Not String.IsNullOrEmpty(criteria) Then
                ' criteria is inserted verbatim after " where ". For example, "DailyAgentId = 12"
                ' gives "select * from x_DailyDepositLedger where DailyAgentId = 12". No ORDER BY
                ' is added, so row order is whatever the database returns.
                sqlQuery = sqlQuery & " where " & criteria
            End If

            ' Create instance of Enterprise Library Database class.
            ' For EntLib ver 3.1---
            Dim db As Database

            ' Same fallback to ConfigManager.ConnectionStringName when no name is given.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' -----------------------------------------------

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The text command runs with no DbTransaction, because Retrieve has no transaction
                ' overload. The returned reader is cast to DbDataReader for BuildList.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                ' All matching rows are read into memory before the list is returned.
                Dim x_dailydepositledgerList As List(Of x_DailyDepositLedger) = BuildList(dataReader)
                Return x_dailydepositledgerList
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally, so it is released even when BuildList throws
                ' part way through a row; it is checked for Nothing in case ExecuteReader itself
                ' failed.
                If Not dataReader Is Nothing Then
                    ' Close the datareader
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves all records from the "x_dailydepositledger" table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_DailyDepositLedger)
            ' call overloaded method
            Dim x_dailydepositledgerList As List(Of x_DailyDepositLedger) = Retrieve(String.Empty, String.Empty)
            ' Empty criteria means no WHERE clause, so every row of the table is loaded.
            Return x_dailydepositledgerList
        End Function

        ''' <summary>
        ''' Retrieves records from the "x_dailydepositledger" table by a criteria.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DailyDepositLedger)
            ' call overloaded method
            Dim x_dailydepositledgerList As List(Of x_DailyDepositLedger) = Retrieve(criteria, String.Empty)
            ' Uses the default connection string for a criteria-based read.
            Return x_dailydepositledgerList
        End Function

        ''' <summary>
        ''' Retrieves a single record from the "x_dailydepositledger" table by a primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal dailydepositledgerid As Integer, ByVal connectionStringName As String) As x_DailyDepositLedger
            ' call overloaded method
            Dim list As List(Of x_DailyDepositLedger) = Retrieve(String.Format("DailyDepositLedgerId = {0}", dailydepositledgerid), connectionStringName)
            ' The condition is built by formatting the integer, so 42 gives "DailyDepositLedgerId
            ' = 42". If nothing matches, Nothing is returned, so callers must test for Nothing.
            If list.Count = 0 Then
                Return Nothing
            End If
            ' If more than one row matched, only the first row returned by the database is kept.
            Return list(0)
        End Function

        ''' <summary>
        ''' Retrieves a single record from the "x_dailydepositledger" table by a primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal dailydepositledgerid As Integer) As x_DailyDepositLedger
            ' Key lookup on the default connection string.
            Dim result As x_DailyDepositLedger = RetrieveByKey(dailydepositledgerid, String.Empty)
            Return result
        End Function

        ''' <summary>
        ''' Builds a list of <see cref="x_DailyDepositLedger"/> objects populated with a data reader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_DailyDepositLedger)
            ' The list starts empty, so a reader with no rows yields an empty list rather than
            ' Nothing.
            Dim list As List(Of x_DailyDepositLedger) = New List(Of x_DailyDepositLedger)()
            While dataReader.Read()
                Dim ledger As x_DailyDepositLedger = New x_DailyDepositLedger()
                ' Each column is read by name. A NULL is skipped, which leaves that property as a
                ' newly created x_DailyDepositLedger has it.
                If IsDBNull(dataReader("DailyDepositLedgerId")) = False Then
                    ' CInt raises OverflowException if the stored value is outside the Integer
                    ' range.
                    ledger.DailyDepositLedgerId = CInt(dataReader("DailyDepositLedgerId"))
                End If
                If IsDBNull(dataReader("DailyAgentId")) = False Then
                    ledger.DailyAgentId = CInt(dataReader("DailyAgentId"))
                End If
                If IsDBNull(dataReader("DailyAgentAccountId")) = False Then
                    ledger.DailyAgentAccountId = CInt(dataReader("DailyAgentAccountId"))
                End If
                If IsDBNull(dataReader("TransactionDate")) = False Then
                    ' CDate converts the stored date. A NULL date is left unset, not turned into
                    ' DateTime.MinValue, so the MinValue marker used by Insert and Update never
                    ' comes back from a read.
                    ledger.TransactionDate = CDate(dataReader("TransactionDate"))
                End If
                If IsDBNull(dataReader("TransactionAmount")) = False Then
                    ledger.TransactionAmount = CDec(dataReader("TransactionAmount"))
                End If
                If IsDBNull(dataReader("Remarks")) = False Then
                    ' CStr takes the text as stored, including an empty string.
                    ledger.Remarks = CStr(dataReader("Remarks"))
                End If
                If IsDBNull(dataReader("TransactionType")) = False Then
                    ' CBool converts the stored bit; a nonzero value reads as True.
                    ledger.TransactionType = CBool(dataReader("TransactionType"))
                End If
                If IsDBNull(dataReader("Mode")) = False Then
                    ledger.Mode = CInt(dataReader("Mode"))
                End If
                If IsDBNull(dataReader("OrgElementId")) = False Then
                    ledger.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                If IsDBNull(dataReader("Balance")) = False Then
                    ' CDec keeps the stored decimal value without rounding it further.
                    ledger.Balance = CDec(dataReader("Balance"))
                End If
                If IsDBNull(dataReader("EnteredBy")) = False Then
                    ledger.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If IsDBNull(dataReader("PassedBy")) = False Then
                    ledger.PassedBy = CInt(dataReader("PassedBy"))
                End If
                If IsDBNull(dataReader("CreatedBy")) = False Then
                    ledger.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If IsDBNull(dataReader("CreatedOn")) = False Then
                    ledger.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If IsDBNull(dataReader("LastModifiedBy")) = False Then
                    ledger.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If IsDBNull(dataReader("LastModifiedOn")) = False Then
                    ledger.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                ' One object is added per row, in the order the reader returns rows.
                list.Add(ledger)
            End While
            Return list
        End Function

        ''' <summary>
        ''' Takes the input datatable and generates a list of the entity classes.
        ''' </summary>
        ''' <param name="dt">Datatable to be converted into a list of entities</param>
        ''' <returns>list of entities that duplicates the rows of the input datatable</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DailyDepositLedger)
            ' An empty table returns Nothing rather than an empty list, unlike Retrieve, so
            ' callers must check for Nothing.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim x_dailydepositledgerList As List(Of x_DailyDepositLedger) = New List(Of x_DailyDepositLedger)()
            Dim dr As DataRow
            Dim ledger As x_DailyDepositLedger = New x_DailyDepositLedger()
            ' The property list is read once from a throwaway instance and reused for every row.
            ' Each public property name must also be a column name in dt; otherwise the DataRow
            ' indexer throws ArgumentException.
            Dim propertyInfo As PropertyInfo() = ledger.GetType().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' A new instance per row keeps list entries from sharing one object.
                ledger = New x_DailyDepositLedger()

                For Each info As PropertyInfo In propertyInfo
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                    If dr(info.Name) Is System.DBNull.Value Then
                        info.SetValue(ledger, Nothing, Nothing)
                    Else
                        ' The column value is assigned with no conversion, so the column's
                        ' DataType must be assignable to the property type. For example, an Int32
                        ' column fits an Integer? property, but an Int64 column would make
                        ' SetValue throw ArgumentException.
                        info.SetValue(ledger, dr(info.Name), Nothing)
                    End If
                Next
                x_dailydepositledgerList.Add(ledger)
            Next

            ledger = Nothing
            propertyInfo = Nothing

            Return x_dailydepositledgerList
        End Function

        ''' <summary>
        ''' Takes the input list of the entity classes and generates a datatable, allowing
        ''' the creation of temp tables.
        ''' </summary>
        ''' <param name="x_dailydepositledgerList">List of entities to be converted into a datatable</param>
        ''' <returns>datatable that is the duplicate of the specific input list</returns>
        Public Shared Function ToDataTable(ByVal x_dailydepositledgerList As List(Of x_DailyDepositLedger)) As DataTable
            If x_dailydepositledgerList.Count = 0 Then Return Nothing

            Dim propertyInfo As PropertyInfo()
            ' Columns are taken from the first element's runtime type. They are added in the order
            ' GetProperties returns the properties, which need not match declaration order.
            propertyInfo = x_dailydepositledgerList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim i As Integer = 0
            While i < propertyInfo.Length
                ' A DataColumn cannot take a Nullable type, so generic property types are
                ' unwrapped to their type argument.
                If propertyInfo(i).PropertyType.IsGenericType = True Then
                    ' For example, "System.Nullable`1[System.Int32]" is cut from the first "[" to
                    ' "[System.Int32]", the brackets are removed to give "System.Int32", and
                    ' Type.GetType resolves it without throwing and ignoring case.
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, System.Type.GetType(propertyInfo(i).PropertyType.ToString().Substring(propertyInfo(i).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as String are used directly as the column
                    ' type.
                    dt.Columns.Add(New DataColumn(propertyInfo(i).Name, propertyInfo(i).PropertyType))
                End If
                i += 1
            End While
            Dim row As DataRow

            i = 0
            ' Each list element becomes one row, built cell by cell from the same property list
            ' used for the columns.
            While i < x_dailydepositledgerList.Count
                Dim ledger As x_DailyDepositLedger = x_dailydepositledgerList(i)
                row = dt.NewRow()
                Dim j As Integer = 0
                While j < propertyInfo.Length
                    ' A Nullable field without a value boxes to Nothing, and Nothing is stored as
                    ' DBNull.Value, the form a DataRow uses for a missing value.
                    If propertyInfo(j).GetValue(ledger, Nothing) Is Nothing Then
                        row(propertyInfo(j).Name) = DBNull.Value
                    Else
                        row(propertyInfo(j).Name) = propertyInfo(j).GetValue(ledger, Nothing)
                    End If
                    j += 1
                End While
                ' Rows are added in list order, so row i of the table matches element i of the
                ' list.
                dt.Rows.Add(row)
                i += 1
            End While
            row = Nothing
            propertyInfo = Nothing

            Return dt
        End Function
    End Class
End Namespace
