Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Maps x_StandingInstruction entities to rows of the x_StandingInstruction table through shared
''' insert, update, delete and query methods, plus reflection-based conversion to and from a
''' DataTable. Each group of overloads funnels into one full method that picks the database from a
''' named connection string or the configured default, builds the SQL text and runs it either on its
''' own connection or on a caller's DbTransaction. Properties that are Nothing become NULL on insert
''' but mean "leave unchanged" on update, where MinValue sentinels write NULL instead. Reads run a
''' select and pass the reader to BuildList, which creates one entity per row. No state is kept
''' between calls.
''' </summary>
Public Class x_StandingInstructionDalc


    ' Include Insert Function
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction)

        ' The generated key is written to this local and then discarded; callers that need it use
        ' the ByRef overloads. Passing Nothing and String.Empty selects no transaction and the
        ' default connection string from ConfigManager.
        Dim StandingInstructionId As Integer = 0
        Insert(x_standinginstruction, Nothing, String.Empty, StandingInstructionId)

    End Sub
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal connectionStringName As String)

        Dim StandingInstructionId As Integer = 0
        ' Same as the parameterless form but against the named connection string; an empty or
        ' Nothing name still falls back to the configured default.
        Insert(x_standinginstruction, Nothing, connectionStringName, StandingInstructionId)

    End Sub

    ' Include Insert Function that has x_StandingInstruction table ID as output parameter
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByRef StandingInstructionId As Integer)

        ' The new row's identity is copied back through the ByRef StandingInstructionId only after
        ' the insert succeeds; if the insert throws, the caller's variable keeps whatever value it
        ' had.
        Insert(x_standinginstruction, Nothing, String.Empty, StandingInstructionId)

    End Sub
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal connectionStringName As String, ByRef StandingInstructionId As Integer)

        Insert(x_standinginstruction, Nothing, connectionStringName, StandingInstructionId)

    End Sub
    'overloading with transaction
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction, ByRef StandingInstructionId As Integer)

        ' Transaction overloads run the insert on the transaction's connection, so the row becomes
        ' permanent only when the caller commits.
        Insert(x_standinginstruction, transaction, String.Empty, StandingInstructionId)

    End Sub
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim StandingInstructionId As Integer = 0
        ' Overloads without a ByRef key still run the same INSERT plus identity query; the
        ' returned key is simply dropped.
        Insert(x_standinginstruction, transaction, connectionStringName, StandingInstructionId)

    End Sub

    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction)

        Dim StandingInstructionId As Integer = 0
        Insert(x_standinginstruction, transaction, String.Empty, StandingInstructionId)

    End Sub


    ' Include Insert Function that uses Transaction and has x_StandingInstruction table ID as output parameter
    Public Shared Sub Insert(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StandingInstructionId As Integer)

        ' Core insert that every other Insert overload calls. It resolves the database, sends all
        ' seventeen data columns as parameters in a single INSERT and reads back the generated
        ' key. An empty or Nothing connectionStringName selects
        ' ConfigManager.ConnectionStringName. The key column is not in the column list, so the
        ' database assigns it.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into x_StandingInstruction(")
        ' The column order here must match the placeholder order appended below, since VALUES
        ' pairs them by position; adding a column means adding it to both lists and adding its
        ' parameter.
        sqlCommand.Append("[DebitAccountHeadId], [DebitAccountId], [CreditAccountHeadId], [CreditAccountId], [TransferAmount], [FirstExecutionDate], [ExecutionFrequency], [ExecutionPeriod], [DefaultRemarks], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [StopDate], [StopRemarks]")
        sqlCommand.Append(") values( ")
        
        ' BuildParameterName adds the provider's parameter prefix, so the same helper yields both
        ' the placeholder in the SQL text and the name later passed to AddInParameter; the two
        ' must use identical base names.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("DebitAccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DebitAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreditAccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreditAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransferAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FirstExecutionDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExecutionFrequency"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExecutionPeriod"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DefaultRemarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StopDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("StopRemarks"))
        sqlCommand.Append(")")
        ' Appended to the same batch so ExecuteScalar returns the identity value created by this
        ' INSERT; on SQL Server SCOPE_IDENTITY is limited to the current scope, so identities
        ' produced by triggers on other tables do not leak in. The value comes back as a decimal,
        ' hence the CInt when it is executed.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Holds either the boxed property value or DBNull.Value, because ADO.NET parameters need
        ' DBNull rather than Nothing to send SQL NULL.
        Dim tempObj As Object

        ' A property left as Nothing is inserted as NULL. Unlike Update, Insert applies no
        ' Integer.MinValue or Decimal.MinValue sentinel to the numeric columns, so such a value
        ' would be stored as it is.
        If x_standinginstruction.DebitAccountHeadId IsNot Nothing Then
            tempObj = x_standinginstruction.DebitAccountHeadId
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, tempObj)

        If x_standinginstruction.DebitAccountId IsNot Nothing Then
            tempObj = x_standinginstruction.DebitAccountId
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, tempObj)

        If x_standinginstruction.CreditAccountHeadId IsNot Nothing Then
            tempObj = x_standinginstruction.CreditAccountHeadId
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountHeadId"), DbType.Int32, tempObj)

        If x_standinginstruction.CreditAccountId IsNot Nothing Then
            tempObj = x_standinginstruction.CreditAccountId
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountId"), DbType.Int32, tempObj)

        If x_standinginstruction.TransferAmount IsNot Nothing Then
            tempObj = x_standinginstruction.TransferAmount
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, tempObj)

        ' AndAlso short-circuits, so .Value is read only when the nullable date has a value; both
        ' an unset date and one holding DateTime.MinValue produce NULL.
        If x_standinginstruction.FirstExecutionDate IsNot Nothing AndAlso x_standinginstruction.FirstExecutionDate.Value <> DateTime.MinValue Then
            tempObj = x_standinginstruction.FirstExecutionDate
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FirstExecutionDate"), DbType.DateTime, tempObj)

        If x_standinginstruction.ExecutionFrequency IsNot Nothing Then
            tempObj = x_standinginstruction.ExecutionFrequency
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionFrequency"), DbType.Int32, tempObj)

        If x_standinginstruction.ExecutionPeriod IsNot Nothing Then
            tempObj = x_standinginstruction.ExecutionPeriod
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionPeriod"), DbType.Int32, tempObj)

        ' Strings have no sentinel: Nothing becomes NULL, while an empty string is stored as an
        ' empty string.
        If x_standinginstruction.DefaultRemarks IsNot Nothing Then
            tempObj = x_standinginstruction.DefaultRemarks
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DefaultRemarks"), DbType.String, tempObj)

        If x_standinginstruction.EnteredBy IsNot Nothing Then
            tempObj = x_standinginstruction.EnteredBy
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, tempObj)

        If x_standinginstruction.PassedBy IsNot Nothing Then
            tempObj = x_standinginstruction.PassedBy
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, tempObj)

        If x_standinginstruction.CreatedBy IsNot Nothing Then
            tempObj = x_standinginstruction.CreatedBy
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempObj)

        ' The audit dates follow the same MinValue-to-NULL rule; this method does not fill
        ' CreatedOn or LastModifiedOn itself, so they carry whatever the caller set.
        If x_standinginstruction.CreatedOn IsNot Nothing AndAlso x_standinginstruction.CreatedOn.Value <> DateTime.MinValue Then
            tempObj = x_standinginstruction.CreatedOn
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempObj)

        If x_standinginstruction.LastModifiedBy IsNot Nothing Then
            tempObj = x_standinginstruction.LastModifiedBy
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempObj)

        If x_standinginstruction.LastModifiedOn IsNot Nothing AndAlso x_standinginstruction.LastModifiedOn.Value <> DateTime.MinValue Then
            tempObj = x_standinginstruction.LastModifiedOn
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempObj)

        If x_standinginstruction.StopDate IsNot Nothing AndAlso x_standinginstruction.StopDate.Value <> DateTime.MinValue Then
            tempObj = x_standinginstruction.StopDate
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StopDate"), DbType.DateTime, tempObj)

        If x_standinginstruction.StopRemarks IsNot Nothing Then
            tempObj = x_standinginstruction.StopRemarks
        Else
            tempObj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StopRemarks"), DbType.String, tempObj)


        ' Without a transaction the Database object supplies its own connection for the call; with
        ' one, the command runs on the transaction's connection and the insert is visible to
        ' others only after the caller commits.
        Try
            If transaction Is Nothing Then
                StandingInstructionId = CInt(db.ExecuteScalar(dbCommand))

            Else
                ' If the caller later rolls back, the key returned here refers to a row that was
                ' not kept.
                StandingInstructionId = CInt(db.ExecuteScalar(dbCommand, transaction))

            End If


        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection to avoid a leak if the execution call not occur within a transaction()
            If transaction Is Nothing Then
                ' Closing happens only on the non-transaction path, because the transaction's
                ' connection must stay open for the caller's later commands and for its commit or
                ' rollback; the Nothing and state checks cover a command that never got a
                ' connection or whose connection is already closed.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

    ' Include Update Function
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction) As Integer

        ' Key-based update: Nothing criteria makes the core method match the row by the entity's
        ' StandingInstructionId.
        Dim affectedRows As Integer = Update(x_standinginstruction, Nothing, Nothing, String.Empty)
        Return affectedRows

    End Function
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction) As Integer
        ' The transaction overloads also pass Nothing criteria, so they update by key on the
        ' caller's transaction.
        Dim affectedRows As Integer = Update(x_standinginstruction, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Update(x_standinginstruction, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function
    ''' <summary>
    ''' With a non-empty criteria the WHERE clause is the given text and StandingInstructionId is
    ''' ignored, so every matching row receives the same values; an empty criteria falls back to the
    ''' key.
    ''' </summary>
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal criteria As String) As Integer

        Dim affectedRows As Integer = Update(x_standinginstruction, criteria, Nothing, String.Empty)
        Return affectedRows

    End Function
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim affectedRows As Integer = Update(x_standinginstruction, criteria, Nothing, connectionStringName)
        Return affectedRows

    End Function

    ' Include Transaction Update
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Update(x_standinginstruction, criteria, transaction, string.Empty)
        Return affectedRows
    End Function
    Public Shared Function Update(ByVal x_standinginstruction As x_StandingInstruction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Core update. It builds the SET list in one pass over the properties, then binds
        ' parameters in a second pass using the same IsNot Nothing tests, so every placeholder in
        ' the SQL gets exactly one parameter. A property that is Nothing leaves its column
        ' unchanged; a numeric or date property equal to its type's MinValue sets the column to
        ' NULL. Any change to one pass must be mirrored in the other.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        ' Whether the builder already holds text decides the separator, so only the second and
        ' later assignments get a leading comma. Example: with only TransferAmount and StopDate
        ' set, the list becomes "TransferAmount = @TransferAmount, StopDate = @StopDate" with SQL
        ' Server's @ prefix.
        If x_standinginstruction.DebitAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DebitAccountHeadId = {0}", db.BuildParameterName("DebitAccountHeadId"))
        End If

        If x_standinginstruction.DebitAccountId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DebitAccountId = {0}", db.BuildParameterName("DebitAccountId"))
        End If

        If x_standinginstruction.CreditAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreditAccountHeadId = {0}", db.BuildParameterName("CreditAccountHeadId"))
        End If

        If x_standinginstruction.CreditAccountId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreditAccountId = {0}", db.BuildParameterName("CreditAccountId"))
        End If

        If x_standinginstruction.TransferAmount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransferAmount = {0}", db.BuildParameterName("TransferAmount"))
        End If

        ' Unlike Insert, a date set to DateTime.MinValue still appears in the SET list here; it is
        ' the parameter pass below that turns it into NULL.
        If x_standinginstruction.FirstExecutionDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FirstExecutionDate = {0}", db.BuildParameterName("FirstExecutionDate"))
        End If

        If x_standinginstruction.ExecutionFrequency IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExecutionFrequency = {0}", db.BuildParameterName("ExecutionFrequency"))
        End If

        If x_standinginstruction.ExecutionPeriod IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExecutionPeriod = {0}", db.BuildParameterName("ExecutionPeriod"))
        End If

        If x_standinginstruction.DefaultRemarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DefaultRemarks = {0}", db.BuildParameterName("DefaultRemarks"))
        End If

        If x_standinginstruction.EnteredBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        If x_standinginstruction.PassedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If

        If x_standinginstruction.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_standinginstruction.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_standinginstruction.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_standinginstruction.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If x_standinginstruction.StopDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("StopDate = {0}", db.BuildParameterName("StopDate"))
        End If

        If x_standinginstruction.StopRemarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("StopRemarks = {0}", db.BuildParameterName("StopRemarks"))
        End If

        ' No property was set, so there is nothing to update; the method returns 0 affected rows
        ' without running any command, the same result as a key that matched no row.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Nothing or empty criteria selects the key form with a bound StandingInstructionId
        ' parameter; otherwise the criteria text is placed after WHERE verbatim and must be valid
        ' SQL for this table.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  StandingInstructionId = {0}", db.BuildParameterName("StandingInstructionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last, so the emptiness test above could use the builder's length
        ' directly.
        sqlCommand.Insert(0, "update x_StandingInstruction set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Integer.MinValue is the sentinel for writing NULL; the outer IsNot Nothing test keeps
        ' this pass in step with the SET list built above.
        If x_standinginstruction.DebitAccountHeadId IsNot Nothing Then
            If x_standinginstruction.DebitAccountHeadId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountHeadId"), DbType.Int32, x_standinginstruction.DebitAccountHeadId)
            End If
        End If

        If x_standinginstruction.DebitAccountId IsNot Nothing Then
            If x_standinginstruction.DebitAccountId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitAccountId"), DbType.Int32, x_standinginstruction.DebitAccountId)
            End If
        End If

        If x_standinginstruction.CreditAccountHeadId IsNot Nothing Then
            If x_standinginstruction.CreditAccountHeadId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountHeadId"), DbType.Int32, x_standinginstruction.CreditAccountHeadId)
            End If
        End If

        If x_standinginstruction.CreditAccountId IsNot Nothing Then
            If x_standinginstruction.CreditAccountId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreditAccountId"), DbType.Int32, x_standinginstruction.CreditAccountId)
            End If
        End If

        If x_standinginstruction.TransferAmount IsNot Nothing Then
            ' Decimal.MinValue plays the same NULL-sentinel role for the amount.
            If x_standinginstruction.TransferAmount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransferAmount"), DbType.Decimal, x_standinginstruction.TransferAmount)
            End If
        End If

        If x_standinginstruction.FirstExecutionDate IsNot Nothing Then
            ' Dates use DateTime.MinValue as the NULL sentinel; any other value is sent as
            ' DbType.DateTime.
            If x_standinginstruction.FirstExecutionDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FirstExecutionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FirstExecutionDate"), DbType.DateTime, x_standinginstruction.FirstExecutionDate)
            End If
        End If

        If x_standinginstruction.ExecutionFrequency IsNot Nothing Then
            If x_standinginstruction.ExecutionFrequency = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionFrequency"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionFrequency"), DbType.Int32, x_standinginstruction.ExecutionFrequency)
            End If
        End If

        If x_standinginstruction.ExecutionPeriod IsNot Nothing Then
            If x_standinginstruction.ExecutionPeriod = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionPeriod"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ExecutionPeriod"), DbType.Int32, x_standinginstruction.ExecutionPeriod)
            End If
        End If

        ' Strings have no NULL sentinel, so through Update a remarks column can be changed to
        ' other text, including an empty string, but not back to NULL.
        If x_standinginstruction.DefaultRemarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DefaultRemarks"), DbType.String, x_standinginstruction.DefaultRemarks)

        End If

        If x_standinginstruction.EnteredBy IsNot Nothing Then
            If x_standinginstruction.EnteredBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_standinginstruction.EnteredBy)
            End If
        End If

        If x_standinginstruction.PassedBy IsNot Nothing Then
            If x_standinginstruction.PassedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_standinginstruction.PassedBy)
            End If
        End If

        If x_standinginstruction.CreatedBy IsNot Nothing Then
            If x_standinginstruction.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_standinginstruction.CreatedBy)
            End If
        End If

        If x_standinginstruction.CreatedOn IsNot Nothing Then
            If x_standinginstruction.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_standinginstruction.CreatedOn)
            End If
        End If

        If x_standinginstruction.LastModifiedBy IsNot Nothing Then
            If x_standinginstruction.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_standinginstruction.LastModifiedBy)
            End If
        End If

        If x_standinginstruction.LastModifiedOn IsNot Nothing Then
            If x_standinginstruction.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_standinginstruction.LastModifiedOn)
            End If
        End If

        If x_standinginstruction.StopDate IsNot Nothing Then
            If x_standinginstruction.StopDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StopDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("StopDate"), DbType.DateTime, x_standinginstruction.StopDate)
            End If
        End If

        If x_standinginstruction.StopRemarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("StopRemarks"), DbType.String, x_standinginstruction.StopRemarks)

        End If

        ' The key parameter is bound only when the WHERE clause uses it; with custom criteria
        ' there is no placeholder for it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("StandingInstructionId"), DbType.Int32, x_standinginstruction.StandingInstructionId)

        End If

        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the row count reported by the database, which becomes
                ' the method's result; 0 means the key or criteria matched nothing.
                affectedRows = db.ExecuteNonQuery(dbCommand)


            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)

            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection to avoid a leak if the execution call not occur within a transaction()
            If transaction Is Nothing Then
                ' Same connection rule as in Insert: only a command run outside a transaction has
                ' its connection closed here.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If


        End Try

        Return affectedRows

    End Function

    ' Include Delete Function
    Public Shared Function Delete(ByVal x_standinginstruction As x_StandingInstruction) As Integer
        ' Deletes the row whose key equals the entity's StandingInstructionId; the entity must not
        ' be Nothing.
        Dim affectedRows As Integer = Delete(x_standinginstruction, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function
    Public Shared Function Delete(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(x_standinginstruction, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(ByVal x_standinginstruction As x_StandingInstruction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(x_standinginstruction, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function
    ''' <summary>
    ''' Criteria-only overloads pass no entity, so they need a non-empty criteria; with an empty one
    ''' the core method reads StandingInstructionId from Nothing and throws a NullReferenceException
    ''' before any SQL runs.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return affectedRows
    End Function
    Public Shared Function Delete(ByVal x_standinginstruction As x_StandingInstruction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Core delete shared by all Delete overloads: it builds either a key-based or a
        ' criteria-based WHERE, binds the key only in the first case, and returns the affected row
        ' count.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from x_StandingInstruction")
        ' With empty criteria the statement always carries a WHERE on the key, so it removes at
        ' most the rows with that key; a criteria string replaces the key test verbatim.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where StandingInstructionId =  {0}", db.BuildParameterName("StandingInstructionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
                ' The entity is read only here, so for key-based deletes StandingInstructionId is
                ' the only property that matters.
                db.AddInParameter(dbCommand, db.BuildParameterName("StandingInstructionId"), DbType.Int32, x_standinginstruction.StandingInstructionId)

        End If

        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)

            Else
                ' With a transaction the delete is undone if the caller rolls back.
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)

            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection to avoid a leak if the execution call not occur within a transaction()
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        Return affectedRows

    End Function

    ' Retrieve collection of x_StandingInstruction
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_StandingInstruction)

        ' select * returns every column, which BuildList then reads by name; a criteria, when
        ' given, is appended after WHERE as raw SQL text, and an empty one returns the whole
        ' table.
        Dim sqlQuery As String = "select * from x_StandingInstruction"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' ExecuteReader runs the query on a connection the call opens itself; closing the
            ' reader releases it, which the Finally block does even when BuildList throws.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            ' The result is an empty list, not Nothing, when no row matches.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The IsClosed check avoids closing twice; if ExecuteReader itself failed, dataReader
            ' is still Nothing and nothing is closed.
            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function    ' Retrieve()

    Public Overloads Shared Function Retrieve() As List(Of x_StandingInstruction)
        ' Empty criteria and connection name return every row from the default database.
        Dim x_standinginstructionlist As List(Of x_StandingInstruction) = Retrieve(String.Empty, String.Empty)
        Return x_standinginstructionlist
    End Function
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_StandingInstruction)
        Dim x_standinginstructionlist As List(Of x_StandingInstruction) = Retrieve(criteria, String.Empty)
        Return x_standinginstructionlist
    End Function

    ' Retrieve by a given Key: StandingInstructionId 
    Public Overloads Shared Function RetrieveByKey(ByVal standinginstructionid As Integer, ByVal connectionStringName As String) As x_StandingInstruction

        ' The integer key is formatted straight into the criteria, for example 42 gives
        ' "StandingInstructionId = 42"; because it is an Integer the text holds only digits and an
        ' optional minus sign. Only the first row returned is used.
        Dim x_standinginstructionlist As List(Of x_StandingInstruction) = Retrieve(String.Format("StandingInstructionId = {0}", standinginstructionid), connectionStringName)
        If x_standinginstructionlist.Count = 0 Then
            ' Nothing signals that no row has this key.
            Return Nothing
        Else
            Return x_standinginstructionlist(0)
        End If

    End Function    ' RetrieveByKey()

    Public Overloads Shared Function RetrieveByKey(ByVal standinginstructionid As Integer) As x_StandingInstruction
        Dim x_standinginstruction As x_StandingInstruction = RetrieveByKey(standinginstructionid, String.Empty)
        Return x_standinginstruction
    End Function


    ' Builds a list of x_StandingInstruction business entities from the data reader
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_StandingInstruction)

        ' Reads the reader forward to its end, creating one entity per row in result order; it
        ' does not close the reader, which remains the caller's job.
        Dim x_standinginstructionlist As New List(Of x_StandingInstruction)

        Do While dataReader.Read()


            Dim x_standinginstruction As New x_StandingInstruction

            ' Each column is fetched by name, so the result set must contain all eighteen columns
            ' or the indexer throws; a NULL column leaves the matching property unassigned rather
            ' than setting it.
            If IsDBNull(dataReader("StandingInstructionId")) = False Then
                x_standinginstruction.StandingInstructionId = CInt(dataReader("StandingInstructionId"))
            End If
            If IsDBNull(dataReader("DebitAccountHeadId")) = False Then
                x_standinginstruction.DebitAccountHeadId = CInt(dataReader("DebitAccountHeadId"))
            End If
            If IsDBNull(dataReader("DebitAccountId")) = False Then
                x_standinginstruction.DebitAccountId = CInt(dataReader("DebitAccountId"))
            End If
            If IsDBNull(dataReader("CreditAccountHeadId")) = False Then
                x_standinginstruction.CreditAccountHeadId = CInt(dataReader("CreditAccountHeadId"))
            End If
            If IsDBNull(dataReader("CreditAccountId")) = False Then
                x_standinginstruction.CreditAccountId = CInt(dataReader("CreditAccountId"))
            End If
            If IsDBNull(dataReader("TransferAmount")) = False Then
                ' CDec and CDate convert the boxed provider values to the entity's decimal and
                ' date types.
                x_standinginstruction.TransferAmount = CDec(dataReader("TransferAmount"))
            End If
            If IsDBNull(dataReader("FirstExecutionDate")) = False Then
                x_standinginstruction.FirstExecutionDate = CDate(dataReader("FirstExecutionDate"))
            End If
            If IsDBNull(dataReader("ExecutionFrequency")) = False Then
                x_standinginstruction.ExecutionFrequency = CInt(dataReader("ExecutionFrequency"))
            End If
            If IsDBNull(dataReader("ExecutionPeriod")) = False Then
                x_standinginstruction.ExecutionPeriod = CInt(dataReader("ExecutionPeriod"))
            End If
            If IsDBNull(dataReader("DefaultRemarks")) = False Then
                x_standinginstruction.DefaultRemarks = CStr(dataReader("DefaultRemarks"))
            End If
            If IsDBNull(dataReader("EnteredBy")) = False Then
                x_standinginstruction.EnteredBy = CInt(dataReader("EnteredBy"))
            End If
            If IsDBNull(dataReader("PassedBy")) = False Then
                x_standinginstruction.PassedBy = CInt(dataReader("PassedBy"))
            End If
            If IsDBNull(dataReader("CreatedBy")) = False Then
                x_standinginstruction.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If IsDBNull(dataReader("CreatedOn")) = False Then
                x_standinginstruction.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If IsDBNull(dataReader("LastModifiedBy")) = False Then
                x_standinginstruction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If IsDBNull(dataReader("LastModifiedOn")) = False Then
                x_standinginstruction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If IsDBNull(dataReader("StopDate")) = False Then
                x_standinginstruction.StopDate = CDate(dataReader("StopDate"))
            End If
            If IsDBNull(dataReader("StopRemarks")) = False Then
                x_standinginstruction.StopRemarks = CStr(dataReader("StopRemarks"))
            End If

            x_standinginstructionlist.Add(x_standinginstruction)

        Loop
        Return x_standinginstructionlist
    End Function    ' BuildList()
	
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_StandingInstruction)
        ' An empty table yields Nothing rather than an empty list, so callers must test for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim x_standinginstructionList As New List(Of x_StandingInstruction)
        Dim x_standinginstruction As New x_StandingInstruction
        Dim dr As DataRow
        ' Property metadata is read once from this instance and reused for every row; the instance
        ' itself is replaced for each row below.
        Dim properties() As PropertyInfo = x_standinginstruction.GetType.GetProperties
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            x_standinginstruction = New x_StandingInstruction
            ' Every public property must have a column of the same name in the table, otherwise
            ' the row indexer throws; values are assigned without conversion, so each column's
            ' type must be assignable to its property, for example an Int32 column to a
            ' Nullable(Of Integer) property.
            For Each myPropInfo As PropertyInfo In properties
                ' DBNull becomes Nothing, which clears a nullable or reference-type property.
                If (dr(myPropInfo.Name) Is DBNull.Value) Then
                    myPropInfo.SetValue(x_standinginstruction, Nothing, Nothing)
                Else
                    myPropInfo.SetValue(x_standinginstruction, dr(myPropInfo.Name), Nothing)
                End If
            Next
            x_standinginstructionList.Add(x_standinginstruction)
        Next
        x_standinginstruction = Nothing
        properties = Nothing
        Return x_standinginstructionList
    End Function

    Public Shared Function ToDataTable(ByVal x_standinginstructionList As List(Of x_StandingInstruction)) As DataTable
        ' An empty list yields Nothing; a Nothing list throws on Count.
        If x_standinginstructionList.Count = 0 Then
            Return Nothing
        End If
        ' Columns follow the runtime type of the first item, and every item's values are read
        ' through the same PropertyInfo objects.
        Dim properties() As PropertyInfo = x_standinginstructionList.Item(0).GetType.GetProperties
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < properties.Length
            Dim property_Renamed As PropertyInfo = properties(i)
            ' DataColumn cannot hold a Nullable type, so a generic property type is reduced to its
            ' type argument by string handling. Example: "System.Nullable`1[System.Int32]" is cut
            ' at "[" to "[System.Int32]", the brackets are stripped to "System.Int32", and
            ' Type.GetType resolves it case-insensitively without throwing.
            If property_Renamed.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(property_Renamed.Name, System.Type.GetType(property_Renamed.PropertyType.ToString.Substring(property_Renamed.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(property_Renamed.Name, property_Renamed.PropertyType))
            End If
            i += 1
        End While
        ' Each entity becomes one row, in list order.
        For Each x_standinginstruction As x_StandingInstruction In x_standinginstructionList
            dr = dt.NewRow
            For Each myPropInfo As PropertyInfo In properties
                ' A Nothing property value is stored as DBNull so the typed column accepts it;
                ' otherwise the boxed value goes in as it is.
                If myPropInfo.GetValue(x_standinginstruction, Nothing) Is Nothing Then
                    dr(myPropInfo.Name) = DBNull.Value
                Else
                    dr(myPropInfo.Name) = myPropInfo.GetValue(x_standinginstruction, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        properties = Nothing
        Return dt
    End Function

End Class
End Namespace
