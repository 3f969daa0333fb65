Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Static data-access helper for the x_InwardReturnTransaction table. Every public overload funnels
''' into one worker per operation (Insert, Update, Delete, Retrieve), which resolves the Database,
''' builds parameterised SQL text, runs it and closes the connection unless a caller transaction
''' owns it. The remaining members convert between model objects and reader rows or DataTables.
''' </summary>
Public Class x_InwardReturnTransactionDalc
    ''' <summary>
    ''' Insert overloads all delegate to the four-argument worker at the bottom of this group.
    ''' Overloads without a ByRef id pass a throwaway local, so the generated key is discarded.
    ''' Overloads without a connection name pass String.Empty, which selects the configured default
    ''' connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction)
        Dim InwardReturnTransactionId As Integer = 0
        Insert(x_inwardreturntransaction, Nothing, String.Empty, InwardReturnTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal connectionStringName As String)
        Dim InwardReturnTransactionId As Integer = 0
        Insert(x_inwardreturntransaction, Nothing, connectionStringName, InwardReturnTransactionId)
    End Sub

    ''' <summary>
    ''' The generated key is written back through the ByRef argument once the worker's ExecuteScalar
    ''' returns.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByRef InwardReturnTransactionId As Integer)
        Insert(x_inwardreturntransaction, Nothing, String.Empty, InwardReturnTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal connectionStringName As String, ByRef InwardReturnTransactionId As Integer)
        Insert(x_inwardreturntransaction, Nothing, connectionStringName, InwardReturnTransactionId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection. The caller keeps ownership
    ''' of the transaction and its connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByRef InwardReturnTransactionId As Integer)
        Insert(x_inwardreturntransaction, transaction, String.Empty, InwardReturnTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String)
        Dim InwardReturnTransactionId As Integer = 0
        Insert(x_inwardreturntransaction, transaction, connectionStringName, InwardReturnTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction)
        Dim InwardReturnTransactionId As Integer = 0
        Insert(x_inwardreturntransaction, transaction, String.Empty, InwardReturnTransactionId)
    End Sub

    ''' <summary>
    ''' Worker for every Insert overload. It writes one row with all nineteen data columns, then
    ''' reads back the identity value in the same batch. A null transaction runs the command on its
    ''' own connection. A non-null transaction enlists the command in the caller's unit of work, so
    ''' a caller can insert several rows and commit or roll back together.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String, ByRef InwardReturnTransactionId As Integer)
        Dim db As Database

        ' A null or empty name falls back to ConfigManager.ConnectionStringName, so overloads can
        ' pass String.Empty to mean "default". Update, Delete and Retrieve resolve the connection
        ' in the same way.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As Common.DbCommand

        ' create insert sql statement
        Dim sqlCommand As New System.Text.StringBuilder

        With sqlCommand
            .Append("insert into x_InwardReturnTransaction(")
            ' InwardReturnTransactionId is not listed because the database assigns it. The column
            ' order here must match the parameter order in the values clause below, since the
            ' VALUES list is positional.
            .Append("[AccountHeadId], [AccountId], [InstrumentTypeId], [InstrumentNumber], [InstrumentDate], [Amount], [ReasonCode], [Remarks], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ReturnCharges], [TransactionId], [TransactionDate], [BankListId], [BranchListId]")
            .Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example AccountHeadId
            ' becomes @AccountHeadId on SQL Server. The same call is used when adding the
            ' parameter, so the placeholder and the parameter name always agree.
            .AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            .AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            .AppendFormat(", {0}", db.BuildParameterName("InstrumentTypeId"))
            .AppendFormat(", {0}", db.BuildParameterName("InstrumentNumber"))
            .AppendFormat(", {0}", db.BuildParameterName("InstrumentDate"))
            .AppendFormat(", {0}", db.BuildParameterName("Amount"))
            .AppendFormat(", {0}", db.BuildParameterName("ReasonCode"))
            .AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            .AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            .AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
            .AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            .AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            .AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            .AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            .AppendFormat(", {0}", db.BuildParameterName("ReturnCharges"))
            .AppendFormat(", {0}", db.BuildParameterName("TransactionId"))
            .AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            .AppendFormat(", {0}", db.BuildParameterName("BankListId"))
            .AppendFormat(", {0}", db.BuildParameterName("BranchListId"))
            .Append(")")
            ' Appended to the same batch so that ExecuteScalar returns the identity produced by
            ' this insert's scope. Identities generated by triggers or by other sessions are not
            ' returned.
            .Append(" select scope_identity()")
        End With

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' One Object is reused for every column. It holds either the model value or DBNull.Value,
        ' because the provider needs DBNull, not Nothing, to send SQL NULL.
        Dim o As Object

        ' A nullable without a value becomes NULL. When it has a value, boxing it yields the plain
        ' Int32, which matches DbType.Int32.
        If x_inwardreturntransaction.AccountHeadId.HasValue = True Then
            o = x_inwardreturntransaction.AccountHeadId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, o)

        If x_inwardreturntransaction.AccountId.HasValue = True Then
            o = x_inwardreturntransaction.AccountId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, o)

        If x_inwardreturntransaction.InstrumentTypeId.HasValue = True Then
            o = x_inwardreturntransaction.InstrumentTypeId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, o)

        ' Strings have no HasValue. Only Nothing becomes NULL, while an empty string is stored as
        ' an empty string.
        If x_inwardreturntransaction.InstrumentNumber IsNot Nothing Then
            o = x_inwardreturntransaction.InstrumentNumber
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.String, o)

        ' Dates treat DateTime.MinValue as "not set" as well as a missing value, so both are
        ' written as NULL. Integer and decimal fields have no such sentinel in Insert:
        ' Integer.MinValue, for example, is stored as that number.
        If x_inwardreturntransaction.InstrumentDate.HasValue = True AndAlso x_inwardreturntransaction.InstrumentDate.Value <> DateTime.MinValue Then
            o = x_inwardreturntransaction.InstrumentDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, o)

        ' Amount uses DbType.Decimal, as ReturnCharges does further down. These are the two
        ' decimal columns in the row.
        If x_inwardreturntransaction.Amount.HasValue = True Then
            o = x_inwardreturntransaction.Amount
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, o)

        If x_inwardreturntransaction.ReasonCode.HasValue = True Then
            o = x_inwardreturntransaction.ReasonCode
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReasonCode"), DbType.Int32, o)

        If x_inwardreturntransaction.Remarks IsNot Nothing Then
            o = x_inwardreturntransaction.Remarks
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, o)

        If x_inwardreturntransaction.EnteredBy.HasValue = True Then
            o = x_inwardreturntransaction.EnteredBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, o)

        If x_inwardreturntransaction.PassedBy.HasValue = True Then
            o = x_inwardreturntransaction.PassedBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, o)

        If x_inwardreturntransaction.CreatedBy.HasValue = True Then
            o = x_inwardreturntransaction.CreatedBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o)

        ' CreatedOn, LastModifiedOn and TransactionDate follow the same MinValue-or-missing rule
        ' as InstrumentDate. Nothing here fills audit dates automatically; they come only from the
        ' model.
        If x_inwardreturntransaction.CreatedOn.HasValue = True AndAlso x_inwardreturntransaction.CreatedOn.Value <> DateTime.MinValue Then
            o = x_inwardreturntransaction.CreatedOn
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o)

        If x_inwardreturntransaction.LastModifiedBy.HasValue = True Then
            o = x_inwardreturntransaction.LastModifiedBy
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o)

        If x_inwardreturntransaction.LastModifiedOn.HasValue = True AndAlso x_inwardreturntransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            o = x_inwardreturntransaction.LastModifiedOn
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o)

        If x_inwardreturntransaction.ReturnCharges.HasValue = True Then
            o = x_inwardreturntransaction.ReturnCharges
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReturnCharges"), DbType.Decimal, o)

        If x_inwardreturntransaction.TransactionId.HasValue = True Then
            o = x_inwardreturntransaction.TransactionId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, o)

        If x_inwardreturntransaction.TransactionDate.HasValue = True AndAlso x_inwardreturntransaction.TransactionDate.Value <> DateTime.MinValue Then
            o = x_inwardreturntransaction.TransactionDate
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, o)

        If x_inwardreturntransaction.BankListId.HasValue = True Then
            o = x_inwardreturntransaction.BankListId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, o)

        If x_inwardreturntransaction.BranchListId.HasValue = True Then
            o = x_inwardreturntransaction.BranchListId
        Else
            o = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, o)

        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a numeric Object, and CType converts it to
                ' Integer. If the insert raises an error, the exception propagates and the ByRef
                ' id keeps the value the caller passed in.
                InwardReturnTransactionId = CType(db.ExecuteScalar(cmd), Integer)
            Else
                InwardReturnTransactionId = CType(db.ExecuteScalar(cmd, transaction), Integer)
            End If
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. A transaction's
            ' connection belongs to the caller and must stay open for the commit, rollback or
            ' later commands. The Open-state check avoids closing a connection that is already
            ' closed.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Update overloads pass Nothing as criteria unless one is given. Nothing criteria means the
    ''' row is matched by the entity's own InwardReturnTransactionId. Each overload returns the
    ''' affected-row count from the worker.
    ''' </summary>
    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction) As Integer
        Update = Update(x_inwardreturntransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction) As Integer
        Update = Update(x_inwardreturntransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(x_inwardreturntransaction, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the where clause is the caller's raw SQL text, and the entity's key is
    ''' ignored. A criteria matching many rows updates them all with the same values.
    ''' </summary>
    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal criteria As String) As Integer
        Update = Update(x_inwardreturntransaction, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(x_inwardreturntransaction, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
        Update = Update(x_inwardreturntransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Update overload. It builds a partial SET list: a column is written only
    ''' when its model value is present, so missing values leave the stored value unchanged. The SET
    ''' list is built first, then the where clause, then the command text is prefixed. The
    ''' parameters are added afterwards under the same per-field conditions.
    ''' </summary>
    Public Shared Function Update(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As Common.DbCommand

        Dim sqlCommand As New System.Text.StringBuilder

        ' Each column repeats this pattern. The separator is added only when the builder already
        ' holds an assignment. This works because the "update ... set" prefix is inserted only at
        ' the end. Adding it first would make the builder non-empty and put a comma straight after
        ' "set".
        If x_inwardreturntransaction.AccountHeadId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If

        If x_inwardreturntransaction.AccountId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If

        If x_inwardreturntransaction.InstrumentTypeId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
        End If

        ' A Nothing string leaves the column unchanged, while an empty string overwrites it.
        ' Strings have no sentinel that maps to NULL here.
        If x_inwardreturntransaction.InstrumentNumber IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
        End If

        ' Unlike Insert, the column is included whenever the date has a value, even
        ' DateTime.MinValue. The parameter step below then turns MinValue into NULL.
        If x_inwardreturntransaction.InstrumentDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
        End If

        If x_inwardreturntransaction.Amount.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If

        If x_inwardreturntransaction.ReasonCode.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ReasonCode = {0}", db.BuildParameterName("ReasonCode"))
        End If

        If x_inwardreturntransaction.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If x_inwardreturntransaction.EnteredBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        If x_inwardreturntransaction.PassedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If

        If x_inwardreturntransaction.CreatedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If x_inwardreturntransaction.CreatedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_inwardreturntransaction.LastModifiedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_inwardreturntransaction.LastModifiedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If x_inwardreturntransaction.ReturnCharges.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ReturnCharges = {0}", db.BuildParameterName("ReturnCharges"))
        End If

        If x_inwardreturntransaction.TransactionId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
        End If

        If x_inwardreturntransaction.TransactionDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If

        If x_inwardreturntransaction.BankListId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
        End If

        If x_inwardreturntransaction.BranchListId.HasValue = True Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
        End If

        ' No field carried a value, so there is nothing to set. Returns 0 without opening a
        ' connection or running a command.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Example: with only AccountId = 5 and Remarks = "x" set and no criteria, the final text
        ' is "update x_InwardReturnTransaction set AccountId = @AccountId, Remarks = @Remarks
        ' where  InwardReturnTransactionId = @InwardReturnTransactionId". The provider ignores the
        ' extra spaces.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  InwardReturnTransactionId = {0}", db.BuildParameterName("InwardReturnTransactionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at position 0 only after the SET list and where clause are
        ' complete, for the separator reason given at the first field check.
        sqlCommand.Insert(0, "update x_InwardReturnTransaction set ")

        ' Command text is fixed from here on. The parameter blocks below must use exactly the same
        ' conditions as the SET-building blocks, or a placeholder would lack a parameter (or a
        ' parameter would be unused).
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Update uses MinValue as a "set to NULL" sentinel. A value of Integer.MinValue still puts
        ' AccountHeadId into the SET list, but binds DBNull, so the column is cleared. Any other
        ' value is written as is. A missing value adds neither the assignment nor the parameter.
        If x_inwardreturntransaction.AccountHeadId.HasValue = True Then
            If x_inwardreturntransaction.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_inwardreturntransaction.AccountHeadId)
            End If
        End If

        If x_inwardreturntransaction.AccountId.HasValue = True Then
            If x_inwardreturntransaction.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_inwardreturntransaction.AccountId)
            End If
        End If

        If x_inwardreturntransaction.InstrumentTypeId.HasValue = True Then
            If x_inwardreturntransaction.InstrumentTypeId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_inwardreturntransaction.InstrumentTypeId)
            End If
        End If

        ' No sentinel check for strings, matching the SET-building rule: any non-Nothing string,
        ' including empty, is bound as the new value.
        If x_inwardreturntransaction.InstrumentNumber IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("InstrumentNumber"), DbType.String, x_inwardreturntransaction.InstrumentNumber)
        End If

        ' Date.MinValue becomes NULL here. Together with the inclusion rule above, this lets a
        ' caller clear a date by setting it to MinValue.
        If x_inwardreturntransaction.InstrumentDate.HasValue = True Then
            If x_inwardreturntransaction.InstrumentDate.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("InstrumentDate"), DbType.DateTime, x_inwardreturntransaction.InstrumentDate)
            End If
        End If

        If x_inwardreturntransaction.Amount.HasValue = True Then
            ' Decimal.MinValue is the clearing sentinel for Amount, and likewise for ReturnCharges
            ' further down.
            If x_inwardreturntransaction.Amount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, x_inwardreturntransaction.Amount)
            End If
        End If

        If x_inwardreturntransaction.ReasonCode.HasValue = True Then
            If x_inwardreturntransaction.ReasonCode.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ReasonCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ReasonCode"), DbType.Int32, x_inwardreturntransaction.ReasonCode)
            End If
        End If

        If x_inwardreturntransaction.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, x_inwardreturntransaction.Remarks)
        End If

        If x_inwardreturntransaction.EnteredBy.HasValue = True Then
            If x_inwardreturntransaction.EnteredBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, x_inwardreturntransaction.EnteredBy)
            End If
        End If

        If x_inwardreturntransaction.PassedBy.HasValue = True Then
            If x_inwardreturntransaction.PassedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, x_inwardreturntransaction.PassedBy)
            End If
        End If

        If x_inwardreturntransaction.CreatedBy.HasValue = True Then
            If x_inwardreturntransaction.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_inwardreturntransaction.CreatedBy)
            End If
        End If

        If x_inwardreturntransaction.CreatedOn.HasValue = True Then
            If x_inwardreturntransaction.CreatedOn.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_inwardreturntransaction.CreatedOn)
            End If
        End If

        If x_inwardreturntransaction.LastModifiedBy.HasValue = True Then
            If x_inwardreturntransaction.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_inwardreturntransaction.LastModifiedBy)
            End If
        End If

        If x_inwardreturntransaction.LastModifiedOn.HasValue = True Then
            If x_inwardreturntransaction.LastModifiedOn.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_inwardreturntransaction.LastModifiedOn)
            End If
        End If

        If x_inwardreturntransaction.ReturnCharges.HasValue = True Then
            If x_inwardreturntransaction.ReturnCharges.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ReturnCharges"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ReturnCharges"), DbType.Decimal, x_inwardreturntransaction.ReturnCharges)
            End If
        End If

        If x_inwardreturntransaction.TransactionId.HasValue = True Then
            If x_inwardreturntransaction.TransactionId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TransactionId"), DbType.Int32, x_inwardreturntransaction.TransactionId)
            End If
        End If

        If x_inwardreturntransaction.TransactionDate.HasValue = True Then
            If x_inwardreturntransaction.TransactionDate.Value = Date.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_inwardreturntransaction.TransactionDate)
            End If
        End If

        If x_inwardreturntransaction.BankListId.HasValue = True Then
            If x_inwardreturntransaction.BankListId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BankListId"), DbType.Int32, x_inwardreturntransaction.BankListId)
            End If
        End If

        If x_inwardreturntransaction.BranchListId.HasValue = True Then
            If x_inwardreturntransaction.BranchListId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BranchListId"), DbType.Int32, x_inwardreturntransaction.BranchListId)
            End If
        End If

        ' The key parameter is bound only in the keyed form. With caller criteria there is no key
        ' placeholder in the text, so adding one would be superfluous.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("InwardReturnTransactionId"), DbType.Int32, x_inwardreturntransaction.InwardReturnTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update touched. This is 0 when no
                ' row matches the key or the criteria, which is distinct from the early 0 returned
                ' when nothing was set.
                Update = db.ExecuteNonQuery(cmd)
            Else
                Update = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As System.Exception
            Throw ex
        Finally
            ' Same ownership rule as Insert: a caller's transaction keeps its connection open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' These three overloads delete by the entity's key, passing Nothing criteria and optionally a
    ''' caller transaction and connection name.
    ''' </summary>
    Public Shared Function Delete(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction) As Integer
        Delete = Delete(x_inwardreturntransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction) As Integer
        Delete = Delete(x_inwardreturntransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(x_inwardreturntransaction, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These three overloads delete by raw criteria and pass Nothing as the entity. The criteria
    ''' must therefore be non-empty, or the worker would read the key from a null entity.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As Common.DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Delete overload. With empty criteria it deletes the single row whose key
    ''' equals the entity's InwardReturnTransactionId. Otherwise it appends the caller's SQL as the
    ''' where clause, which may match any number of rows. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction, ByVal criteria As String, ByVal transaction As Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As Common.DbCommand

        Dim sqlCommand As New System.Text.StringBuilder

        sqlCommand.AppendFormat("delete from x_InwardReturnTransaction")
        ' Example: with no criteria the text becomes "delete from x_InwardReturnTransaction where
        ' InwardReturnTransactionId =  @InwardReturnTransactionId". With criteria "AccountId = 7",
        ' it becomes "delete from x_InwardReturnTransaction where AccountId = 7".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where InwardReturnTransactionId =  {0}", db.BuildParameterName("InwardReturnTransactionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Binds the key only in the keyed form. This is where a Nothing entity with empty criteria
        ' raises NullReferenceException.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("InwardReturnTransactionId"), DbType.Int32, x_inwardreturntransaction.InwardReturnTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                Delete = db.ExecuteNonQuery(cmd)
            Else
                Delete = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As System.Exception
            Throw ex
        Finally
            ' As in Insert and Update, only a connection this method opened itself is closed.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Worker for the Retrieve overloads. It selects every column, optionally filtered by caller
    ''' SQL, and maps each row through BuildList. An empty or Nothing criteria returns the whole
    ''' table. No transaction is accepted, so reads always use their own connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        Dim query As String = "select * from x_InwardReturnTransaction"

        If Not String.IsNullOrEmpty(criteria) Then
            ' The criteria is appended as raw SQL text after " where ", with no parameters. Any
            ' literal values must already be formatted inside it.
            query += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As Common.DbDataReader = Nothing

        Try
            ' The reader is consumed completely by BuildList before this method returns, so the
            ' list does not depend on the reader staying open.
            dataReader = db.ExecuteReader(CommandType.Text, query)
            Return BuildList(dataReader)
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, so it is released whether BuildList succeeds or
            ' throws. The IsClosed check skips an already closed reader.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row in the table, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by primary key via Retrieve. Example: key 42 produces "select * from
    ''' x_InwardReturnTransaction where InwardReturnTransactionId = 42". Returns the first element,
    ''' or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal inwardreturntransactionid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_InwardReturnTransaction
        Dim list As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction) = Retrieve(String.Format("InwardReturnTransactionId = {0}", inwardreturntransactionid), connectionStringName)

        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal inwardreturntransactionid As Int32) As Pelravia.Bank.Model.x_InwardReturnTransaction
        Return RetrieveByKey(inwardreturntransactionid, String.Empty)
    End Function

    ''' <summary>
    ''' Maps each reader row to a new model object. Columns are looked up by name, so every listed
    ''' column must exist in the result set, or the reader's indexer throws. The row order of the
    ''' query is kept.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As Common.DbDataReader) As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        Dim list As New List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        Dim obj As Pelravia.Bank.Model.x_InwardReturnTransaction

        While (dataReader.Read())
            obj = New Pelravia.Bank.Model.x_InwardReturnTransaction()

            ' A DBNull column leaves the property at the default set by the model's constructor. A
            ' nullable property therefore stays without a value, which Insert and Update later
            ' treat as NULL or "unchanged".
            If Not IsDBNull(dataReader("InwardReturnTransactionId")) Then
                obj.InwardReturnTransactionId = CType(dataReader("InwardReturnTransactionId"), Int32)
            End If

            If Not IsDBNull(dataReader("AccountHeadId")) Then
                obj.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
            End If

            If Not IsDBNull(dataReader("AccountId")) Then
                obj.AccountId = CType(dataReader("AccountId"), Int32)
            End If

            If Not IsDBNull(dataReader("InstrumentTypeId")) Then
                obj.InstrumentTypeId = CType(dataReader("InstrumentTypeId"), Int32)
            End If

            If Not IsDBNull(dataReader("InstrumentNumber")) Then
                ' InstrumentNumber and Remarks are the only string columns. The rest are Int32,
                ' DateTime or Decimal, mirroring the DbTypes used in Insert.
                obj.InstrumentNumber = CType(dataReader("InstrumentNumber"), String)
            End If

            If Not IsDBNull(dataReader("InstrumentDate")) Then
                obj.InstrumentDate = CType(dataReader("InstrumentDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("Amount")) Then
                obj.Amount = CType(dataReader("Amount"), Decimal)
            End If

            If Not IsDBNull(dataReader("ReasonCode")) Then
                obj.ReasonCode = CType(dataReader("ReasonCode"), Int32)
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                obj.Remarks = CType(dataReader("Remarks"), String)
            End If

            If Not IsDBNull(dataReader("EnteredBy")) Then
                obj.EnteredBy = CType(dataReader("EnteredBy"), Int32)
            End If

            If Not IsDBNull(dataReader("PassedBy")) Then
                obj.PassedBy = CType(dataReader("PassedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                obj.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("ReturnCharges")) Then
                obj.ReturnCharges = CType(dataReader("ReturnCharges"), Decimal)
            End If

            If Not IsDBNull(dataReader("TransactionId")) Then
                obj.TransactionId = CType(dataReader("TransactionId"), Int32)
            End If

            If Not IsDBNull(dataReader("TransactionDate")) Then
                obj.TransactionDate = CType(dataReader("TransactionDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("BankListId")) Then
                obj.BankListId = CType(dataReader("BankListId"), Int32)
            End If

            If Not IsDBNull(dataReader("BranchListId")) Then
                obj.BranchListId = CType(dataReader("BranchListId"), Int32)
            End If

            list.Add(obj)
        End While

        Return list
    End Function

    ''' <summary>
    ''' Converts a DataTable into model objects by matching each public property of the model to a
    ''' column of the same name, using reflection. An empty table returns Nothing rather than an
    ''' empty list. Every public property needs a same-named column, or the row indexer throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim objectList As New List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)

        Dim row As DataRow
        Dim x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction = New Pelravia.Bank.Model.x_InwardReturnTransaction()
        ' Property metadata is read once from a template instance and reused for every row. The
        ' template itself is replaced on the first iteration.
        Dim props() As System.Reflection.PropertyInfo = x_inwardreturntransaction.GetType().GetProperties()

        For Each row In dt.Rows
            x_inwardreturntransaction = New Pelravia.Bank.Model.x_InwardReturnTransaction()

            For Each pi As System.Reflection.PropertyInfo In props
                ' DBNull cells are set as Nothing, which leaves a nullable property without a
                ' value and a string property null.
                If row(pi.Name) Is DBNull.Value Then
                    pi.SetValue(x_inwardreturntransaction, Nothing, Nothing)
                Else
                    ' The cell value is assigned as is, so its runtime type must be assignable to
                    ' the property type. For example, a boxed Int32 fits an Int32 or nullable
                    ' Int32 property.
                    pi.SetValue(x_inwardreturntransaction, row(pi.Name), Nothing)
                End If
            Next

            objectList.Add(x_inwardreturntransaction)
        Next

        x_inwardreturntransaction = Nothing
        props = Nothing
        Return objectList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the list's first item and one row
    ''' per item. This is the reverse of ToListOfObjects, so a table from here can be fed back to
    ''' it. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_inwardreturntransactionList As List(Of Pelravia.Bank.Model.x_InwardReturnTransaction)) As DataTable
        If x_inwardreturntransactionList.Count = 0 Then
            Return Nothing
        End If

        ' Column types come from the first item's properties only. All items are read with the
        ' same PropertyInfo array.
        Dim props() As System.Reflection.PropertyInfo = x_inwardreturntransactionList.Item(0).GetType().GetProperties()
        Dim table As DataTable = New DataTable()
        Dim newRow As DataRow
        For i As Integer = 0 To props.Length - 1
            Dim prop As System.Reflection.PropertyInfo = props(i)
            ' DataColumn cannot hold a Nullable type, so the inner type is extracted from the
            ' type's name. Example: "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]", and stripping the brackets gives "System.Int32". GetType is then
            ' called without throwing and with case ignored.
            If prop.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(prop.Name, System.Type.GetType((prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
            Else
                table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next

        For j As Integer = 0 To x_inwardreturntransactionList.Count - 1
            Dim x_inwardreturntransaction As Pelravia.Bank.Model.x_InwardReturnTransaction = x_inwardreturntransactionList.Item(j)
            newRow = table.NewRow()

            For k As Integer = 0 To props.Length - 1
                Dim prop As System.Reflection.PropertyInfo = props(k)

                ' Null property values, meaning a nullable without a value or a Nothing string,
                ' are stored as DBNull, since DataRow cells use DBNull for missing data.
                If prop.GetValue(x_inwardreturntransaction, Nothing) Is Nothing Then
                    newRow(prop.Name) = DBNull.Value
                Else
                    newRow(prop.Name) = prop.GetValue(x_inwardreturntransaction, Nothing)
                End If
            Next

            table.Rows.Add(newRow)
        Next

        newRow = Nothing
        props = Nothing
        Return table
    End Function
End Class
End Namespace
