#Region " Namespace References "
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

#End Region


Namespace DataAccessLayer
#Region " Generated - Do not modify "
''' <summary>
''' Maps rows of the i_BudgetCategoryTransaction table to and from i_BudgetCategoryTransaction
''' objects through shared methods, with no fields and so no state kept between calls. Each Insert,
''' Update, Delete and Retrieve overload forwards to one full overload. That overload resolves a
''' Database from the given connection string name, or from ConfigManager.ConnectionStringName when
''' the name is empty, builds parameterised SQL text, and runs it either on its own connection or
''' inside a caller's DbTransaction. Insert hands back the new identity through a ByRef argument,
''' Update and Delete return affected row counts, and Retrieve turns a data reader into a list
''' through BuildList. ToListOfObjects and ToDataTable convert between DataTables and object lists
''' by reflection over the entity's public properties.
''' </summary>
Public Class i_BudgetCategoryTransactionDalc


#Region " Insert "
    ''' <summary>
    ''' Inserts using the default connection and no transaction. The generated identity goes into a
    ''' local and is then discarded, so a caller that needs the new key must use an overload with a
    ''' ByRef id.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction)

        Dim BudgetCategoryTransactionId As Integer = 0
        ' Passes Nothing for the transaction, so the full overload runs on its own connection and
        ' closes it afterwards. String.Empty makes it fall back to the configured connection
        ' string name.
        Insert(i_budgetcategorytransaction, Nothing, String.Empty, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Same as the simplest overload but against the named connection string. A Nothing or empty
    ''' name still falls back to the configured default, because the full overload tests with
    ''' IsNullOrEmpty.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal connectionStringName As String)

        Dim BudgetCategoryTransactionId As Integer = 0
        ' The local id is written by the full overload, but nothing reads it afterwards.
        Insert(i_budgetcategorytransaction, Nothing, connectionStringName, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' BudgetCategoryTransactionId is ByRef. After a successful call it holds the identity the
    ''' database produced for the new row, whatever value it held on entry.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByRef BudgetCategoryTransactionId As Integer)

        ' The caller's variable is passed straight through, so the full overload's assignment
        ' lands in it.
        Insert(i_budgetcategorytransaction, Nothing, String.Empty, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Combines a named connection with returning the new identity to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal connectionStringName As String, ByRef BudgetCategoryTransactionId As Integer)

        Insert(i_budgetcategorytransaction, Nothing, connectionStringName, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction on the default connection. Commit, rollback
    ''' and closing stay with the caller, because the full overload leaves the connection alone when
    ''' a transaction is given.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction, ByRef BudgetCategoryTransactionId As Integer)

        ' The transaction and the ByRef id pass through unchanged; only the connection name
        ' defaults.
        Insert(i_budgetcategorytransaction, transaction, String.Empty, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Takes both a transaction and a connection string name, but does not return the new identity.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)

        ' Holds the identity only so the full overload has a ByRef target.
        Dim BudgetCategoryTransactionId As Integer = 0
        Insert(i_budgetcategorytransaction, transaction, connectionStringName, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Transaction-only insert on the default connection; the new identity is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction)

        Dim BudgetCategoryTransactionId As Integer = 0
        Insert(i_budgetcategorytransaction, transaction, String.Empty, BudgetCategoryTransactionId)

    End Sub

    ''' <summary>
    ''' Builds one INSERT that lists 35 data columns in a fixed order, followed in the same batch by
    ''' SELECT SCOPE_IDENTITY(). The identity column BudgetCategoryTransactionId is left to the
    ''' database and read back by ExecuteScalar. Every listed column is bound, with DBNull for unset
    ''' values, so unlike Update this writes NULL for unset properties. The entity argument must not
    ''' be Nothing, since each property is read from it.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef BudgetCategoryTransactionId As Integer)

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so either one selects the default connection
        ' string name.
        If [String].IsNullOrEmpty(connectionStringName) Then
            ' The same fallback rule is repeated in every full overload in this class, so the
            ' default connection is chosen the same way for all operations.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into i_BudgetCategoryTransaction(")
        ' This column order must match the placeholder order appended below, because SQL pairs the
        ' column list with the VALUES list by position. Adding a column means adding a name here
        ' and a placeholder below in the same position, plus a bound parameter.
        sqlCommand.Append("[BudgetCategoryId], [AccountHeadId], [FinancialYearId], [OrgElementId], [EstimatedAmountM1], [EstimatedAmountM2], [EstimatedAmountM3], [EstimatedAmountM4], [EstimatedAmountM5], [EstimatedAmountM6], [EstimatedAmountM7], [EstimatedAmountM8], [EstimatedAmountM9], [EstimatedAmountM10], [EstimatedAmountM11], [EstimatedAmountM12], [SanctionedAmount1], [SanctionedAmount2], [SanctionedAmount3], [SanctionedAmount4], [SanctionedAmount5], [SanctionedAmount6], [SanctionedAmount7], [SanctionedAmount8], [SanctionedAmount9], [SanctionedAmount10], [SanctionedAmount11], [SanctionedAmount12], [ApprovedBy], [ApprovedOn], [IsSupplementary], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName applies the provider's parameter prefix; for example, on a provider
        ' that uses @, BudgetCategoryId becomes @BudgetCategoryId. The same call is used when each
        ' parameter is added, so placeholder and parameter names agree.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("BudgetCategoryId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FinancialYearId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM1"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM2"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM3"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM4"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM5"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM6"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM7"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM8"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM9"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM10"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM11"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EstimatedAmountM12"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount1"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount2"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount3"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount4"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount5"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount6"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount7"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount8"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount9"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount10"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount11"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SanctionedAmount12"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApprovedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApprovedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsSupplementary"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appended to the same command text so the identity is read in the scope of this insert.
        ' SCOPE_IDENTITY returns a numeric value, which CInt narrows to Integer when the command
        ' runs.
        sqlCommand.Append(" select scope_identity()")
        ' The command is created from the finished text before any parameters are attached;
        ' AddInParameter below then fills in each placeholder by name.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' paramValue is reused for every column. Each block overwrites it before AddInParameter,
        ' so no value carries over from one column to the next.
        Dim paramValue As Object
        ' A nullable property that is Nothing is sent as DBNull.Value. Any set value, including
        ' Int32.MinValue, is written as it is, because this method checks no sentinel for integer
        ' or decimal columns, unlike Update.
        If i_budgetcategorytransaction.BudgetCategoryId IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.BudgetCategoryId
        Else
            paramValue = DBNull.Value
        End If
        ' Binding uses the same built name as the placeholder; a mismatch between the two would
        ' leave a placeholder with no value.
        db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryId"), DbType.Int32, paramValue)


        If i_budgetcategorytransaction.AccountHeadId IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.AccountHeadId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)


        If i_budgetcategorytransaction.FinancialYearId IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.FinancialYearId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, paramValue)


        If i_budgetcategorytransaction.OrgElementId IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.OrgElementId
        Else
            paramValue = DBNull.Value
        End If
        ' The four key-like integer columns are all bound as DbType.Int32 under the same
        ' Nothing-to-DBNull rule.
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM1 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM1
        Else
            paramValue = DBNull.Value
        End If
        ' The monthly estimate columns M1 to M12 each use DbType.Decimal and the same rule:
        ' Nothing becomes NULL, and anything else is stored unchanged.
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM1"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM2 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM2
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM2"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM3 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM3
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM3"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM4 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM4
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM4"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM5 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM5
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM5"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM6 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM6
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM6"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM7 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM7
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM7"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM8 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM8
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM8"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM9 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM9
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM9"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM10 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM10
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM10"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM11 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM11
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM11"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.EstimatedAmountM12 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.EstimatedAmountM12
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM12"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount1 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount1
        Else
            paramValue = DBNull.Value
        End If
        ' Sanctioned amounts 1 to 12 follow the same decimal pattern as the estimates.
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount1"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount2 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount2
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount2"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount3 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount3
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount3"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount4 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount4
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount4"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount5 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount5
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount5"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount6 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount6
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount6"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount7 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount7
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount7"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount8 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount8
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount8"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount9 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount9
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount9"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount10 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount10
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount10"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount11 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount11
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount11"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.SanctionedAmount12 IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.SanctionedAmount12
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount12"), DbType.Decimal, paramValue)


        If i_budgetcategorytransaction.ApprovedBy IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.ApprovedBy
        Else
            paramValue = DBNull.Value
        End If
        ' ApprovedBy is an integer column and has no sentinel here; only Nothing produces NULL.
        db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedBy"), DbType.Int32, paramValue)


        ' For date columns, DateTime.MinValue also counts as unset, so an ApprovedOn of
        ' DateTime.MinValue is stored as NULL, the same as Nothing. AndAlso keeps .Value from
        ' being read when the property is Nothing.
        If i_budgetcategorytransaction.ApprovedOn IsNot Nothing AndAlso i_budgetcategorytransaction.ApprovedOn.Value <> DateTime.MinValue Then
            paramValue = i_budgetcategorytransaction.ApprovedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedOn"), DbType.DateTime, paramValue)


        If i_budgetcategorytransaction.IsSupplementary IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.IsSupplementary
        Else
            paramValue = DBNull.Value
        End If
        ' The boolean column only checks for Nothing, so both True and False are written as given.
        db.AddInParameter(dbCommand, db.BuildParameterName("IsSupplementary"), DbType.Boolean, paramValue)


        If i_budgetcategorytransaction.CreatedBy IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


        ' CreatedOn follows the same MinValue-means-NULL rule as ApprovedOn.
        If i_budgetcategorytransaction.CreatedOn IsNot Nothing AndAlso i_budgetcategorytransaction.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = i_budgetcategorytransaction.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


        If i_budgetcategorytransaction.LastModifiedBy IsNot Nothing Then
            paramValue = i_budgetcategorytransaction.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


        ' LastModifiedOn follows the same MinValue-means-NULL rule.
        If i_budgetcategorytransaction.LastModifiedOn IsNot Nothing AndAlso i_budgetcategorytransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = i_budgetcategorytransaction.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        ' ExecuteScalar returns the single value produced by the SELECT SCOPE_IDENTITY() part of
        ' the batch. If the insert throws, the assignment is skipped and the ByRef id keeps its
        ' entry value.
        Try
            If transaction Is Nothing Then
                BudgetCategoryTransactionId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ' With a transaction, the command runs on that transaction's connection, so the
                ' new row is committed or rolled back together with the caller's other work.
                BudgetCategoryTransactionId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection has to stay open for later commands and the commit, so it is left to the
            ' caller.
            If transaction Is Nothing Then
                ' The Connection test guards against a command whose connection was never set or
                ' has already been released by the library.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' Update by primary key, using the default connection and no transaction. The row is chosen by
    ''' the object's BudgetCategoryTransactionId.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction) As Integer

        ' Nothing for the criteria makes the full overload generate the key-based WHERE clause.
        Dim retVal As Integer = Update(i_budgetcategorytransaction, Nothing, Nothing, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Runs the key-based update inside the caller's transaction; the row count is returned without
    ''' change.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim retVal As Integer = Update(i_budgetcategorytransaction, Nothing, transaction, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Key-based update inside a transaction against a named connection string.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim retVal As Integer = Update(i_budgetcategorytransaction, Nothing, transaction, connectionStringName)
        Return retVal

    End Function

    ''' <summary>
    ''' criteria is raw SQL placed after WHERE in place of the key match. The object's
    ''' BudgetCategoryTransactionId is then ignored, and every matching row receives the same SET
    ''' values.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal criteria As String) As Integer

        Dim retVal As Integer = Update(i_budgetcategorytransaction, criteria, Nothing, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Criteria-based update against a named connection, with no transaction.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim retVal As Integer = Update(i_budgetcategorytransaction, criteria, Nothing, connectionStringName)
        Return retVal

    End Function

    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim retVal As Integer = Update(i_budgetcategorytransaction, criteria, transaction, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Builds a partial UPDATE in which only properties that are not Nothing appear in the SET
    ''' list, so a caller changes chosen columns by leaving the rest Nothing. To write NULL, set a
    ''' property to its type's MinValue: Int32.MinValue, Decimal.MinValue or DateTime.MinValue. That
    ''' property is then included in SET but bound as DBNull. IsSupplementary has no sentinel, so
    ''' this method cannot set it to NULL.
    ''' </summary>
    Public Shared Function Update(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        ' The SET list is built first and the update prefix is inserted at position 0 afterwards.
        ' That order lets the length test below detect that no column was chosen.
        Dim sqlCommand As New StringBuilder()
        ' The separator test looks at the text built so far, so the first chosen column gets no
        ' leading comma and each later one gets ", ". Example: with only OrgElementId and
        ' CreatedBy set, the text becomes "OrgElementId = @OrgElementId, CreatedBy = @CreatedBy".
        If i_budgetcategorytransaction.BudgetCategoryId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("BudgetCategoryId = {0}", db.BuildParameterName("BudgetCategoryId"))
        End If
        If i_budgetcategorytransaction.AccountHeadId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If i_budgetcategorytransaction.FinancialYearId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FinancialYearId = {0}", db.BuildParameterName("FinancialYearId"))
        End If
        If i_budgetcategorytransaction.OrgElementId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        ' The estimate and sanctioned amount columns below repeat the same include-if-set pattern,
        ' in the same order as the parameter binding further down.
        If i_budgetcategorytransaction.EstimatedAmountM1 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM1 = {0}", db.BuildParameterName("EstimatedAmountM1"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM2 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM2 = {0}", db.BuildParameterName("EstimatedAmountM2"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM3 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM3 = {0}", db.BuildParameterName("EstimatedAmountM3"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM4 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM4 = {0}", db.BuildParameterName("EstimatedAmountM4"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM5 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM5 = {0}", db.BuildParameterName("EstimatedAmountM5"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM6 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM6 = {0}", db.BuildParameterName("EstimatedAmountM6"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM7 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM7 = {0}", db.BuildParameterName("EstimatedAmountM7"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM8 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM8 = {0}", db.BuildParameterName("EstimatedAmountM8"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM9 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM9 = {0}", db.BuildParameterName("EstimatedAmountM9"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM10 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM10 = {0}", db.BuildParameterName("EstimatedAmountM10"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM11 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM11 = {0}", db.BuildParameterName("EstimatedAmountM11"))
        End If
        If i_budgetcategorytransaction.EstimatedAmountM12 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EstimatedAmountM12 = {0}", db.BuildParameterName("EstimatedAmountM12"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount1 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount1 = {0}", db.BuildParameterName("SanctionedAmount1"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount2 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount2 = {0}", db.BuildParameterName("SanctionedAmount2"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount3 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount3 = {0}", db.BuildParameterName("SanctionedAmount3"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount4 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount4 = {0}", db.BuildParameterName("SanctionedAmount4"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount5 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount5 = {0}", db.BuildParameterName("SanctionedAmount5"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount6 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount6 = {0}", db.BuildParameterName("SanctionedAmount6"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount7 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount7 = {0}", db.BuildParameterName("SanctionedAmount7"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount8 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount8 = {0}", db.BuildParameterName("SanctionedAmount8"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount9 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount9 = {0}", db.BuildParameterName("SanctionedAmount9"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount10 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount10 = {0}", db.BuildParameterName("SanctionedAmount10"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount11 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount11 = {0}", db.BuildParameterName("SanctionedAmount11"))
        End If
        If i_budgetcategorytransaction.SanctionedAmount12 IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SanctionedAmount12 = {0}", db.BuildParameterName("SanctionedAmount12"))
        End If
        ' ApprovedBy is included whenever it is set, including Int32.MinValue, which the binding
        ' step turns into NULL.
        If i_budgetcategorytransaction.ApprovedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApprovedBy = {0}", db.BuildParameterName("ApprovedBy"))
        End If
        ' ApprovedOn is included whenever it is not Nothing, even when it equals
        ' DateTime.MinValue; the binding step turns that value into NULL.
        If i_budgetcategorytransaction.ApprovedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ApprovedOn = {0}", db.BuildParameterName("ApprovedOn"))
        End If
        ' IsSupplementary joins the SET list whenever it has a value, True or False.
        If i_budgetcategorytransaction.IsSupplementary IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsSupplementary = {0}", db.BuildParameterName("IsSupplementary"))
        End If
        If i_budgetcategorytransaction.CreatedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If i_budgetcategorytransaction.CreatedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If i_budgetcategorytransaction.LastModifiedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        ' LastModifiedOn is the last candidate column; its ", " test is the same as the others, so
        ' the column order here sets the order of the SET list.
        If i_budgetcategorytransaction.LastModifiedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set. The method returns 0 as the
        ' affected count without executing anything or opening a connection.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Example: with only AccountHeadId = 5 and LastModifiedOn set and no criteria, the final
        ' text is "update i_BudgetCategoryTransaction set AccountHeadId = @AccountHeadId,
        ' LastModifiedOn = @LastModifiedOn  where  BudgetCategoryTransactionId =
        ' @BudgetCategoryTransactionId" on a provider that prefixes @.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  BudgetCategoryTransactionId = {0}", db.BuildParameterName("BudgetCategoryTransactionId"))
        Else
            ' Custom criteria text is used verbatim. It has to be complete SQL on its own, because
            ' this method binds no parameters for it.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix goes in only now, after the empty check and after WHERE was appended, so the
        ' SET list sits between the prefix and the WHERE clause.
        sqlCommand.Insert(0, "update i_BudgetCategoryTransaction set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under the same IsNot Nothing tests as the SET list above. That way
        ' each placeholder has one parameter and no parameter lacks a placeholder. A column added
        ' to one list must be added to the other with the same condition.
        If i_budgetcategorytransaction.BudgetCategoryId IsNot Nothing Then
            ' Int32.MinValue is the sentinel for writing NULL. For example, BudgetCategoryId =
            ' Int32.MinValue produces the SET entry and binds DBNull.Value, while BudgetCategoryId
            ' = 7 binds 7.
            If i_budgetcategorytransaction.BudgetCategoryId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryId"), DbType.Int32, i_budgetcategorytransaction.BudgetCategoryId)
            End If
        End If
        If i_budgetcategorytransaction.AccountHeadId IsNot Nothing Then
            If i_budgetcategorytransaction.AccountHeadId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, i_budgetcategorytransaction.AccountHeadId)
            End If
        End If
        If i_budgetcategorytransaction.FinancialYearId IsNot Nothing Then
            If i_budgetcategorytransaction.FinancialYearId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FinancialYearId"), DbType.Int32, i_budgetcategorytransaction.FinancialYearId)
            End If
        End If
        If i_budgetcategorytransaction.OrgElementId IsNot Nothing Then
            If i_budgetcategorytransaction.OrgElementId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, i_budgetcategorytransaction.OrgElementId)
            End If
        End If
        ' Decimal amounts use Decimal.MinValue as their NULL sentinel in the same way; any other
        ' value, including 0, is written as given.
        If i_budgetcategorytransaction.EstimatedAmountM1 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM1 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM1"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM1"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM1)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM2 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM2 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM2"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM2"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM2)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM3 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM3 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM3"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM3"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM3)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM4 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM4 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM4"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM4"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM4)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM5 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM5 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM5"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM5"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM5)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM6 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM6 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM6"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM6"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM6)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM7 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM7 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM7"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM7"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM7)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM8 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM8 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM8"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM8"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM8)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM9 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM9 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM9"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM9"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM9)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM10 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM10 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM10"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM10"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM10)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM11 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM11 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM11"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM11"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM11)
            End If
        End If
        If i_budgetcategorytransaction.EstimatedAmountM12 IsNot Nothing Then
            If i_budgetcategorytransaction.EstimatedAmountM12 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM12"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EstimatedAmountM12"), DbType.Decimal, i_budgetcategorytransaction.EstimatedAmountM12)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount1 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount1 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount1"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount1"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount1)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount2 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount2 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount2"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount2"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount2)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount3 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount3 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount3"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount3"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount3)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount4 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount4 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount4"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount4"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount4)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount5 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount5 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount5"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount5"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount5)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount6 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount6 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount6"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount6"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount6)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount7 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount7 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount7"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount7"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount7)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount8 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount8 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount8"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount8"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount8)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount9 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount9 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount9"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount9"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount9)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount10 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount10 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount10"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount10"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount10)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount11 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount11 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount11"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount11"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount11)
            End If
        End If
        If i_budgetcategorytransaction.SanctionedAmount12 IsNot Nothing Then
            If i_budgetcategorytransaction.SanctionedAmount12 = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount12"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SanctionedAmount12"), DbType.Decimal, i_budgetcategorytransaction.SanctionedAmount12)
            End If
        End If
        ' The integer user columns ApprovedBy, CreatedBy and LastModifiedBy share the
        ' Int32.MinValue sentinel with the id columns.
        If i_budgetcategorytransaction.ApprovedBy IsNot Nothing Then
            If i_budgetcategorytransaction.ApprovedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedBy"), DbType.Int32, i_budgetcategorytransaction.ApprovedBy)
            End If
        End If
        If i_budgetcategorytransaction.ApprovedOn IsNot Nothing Then
            ' DateTime.MinValue means NULL here, matching the rule Insert applies to the same date
            ' columns.
            If i_budgetcategorytransaction.ApprovedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ApprovedOn"), DbType.DateTime, i_budgetcategorytransaction.ApprovedOn)
            End If
        End If
        ' Booleans have no sentinel, so whatever value is set is bound directly.
        If i_budgetcategorytransaction.IsSupplementary IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsSupplementary"), DbType.Boolean, i_budgetcategorytransaction.IsSupplementary)
        End If
        If i_budgetcategorytransaction.CreatedBy IsNot Nothing Then
            If i_budgetcategorytransaction.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_budgetcategorytransaction.CreatedBy)
            End If
        End If
        If i_budgetcategorytransaction.CreatedOn IsNot Nothing Then
            If i_budgetcategorytransaction.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_budgetcategorytransaction.CreatedOn)
            End If
        End If
        If i_budgetcategorytransaction.LastModifiedBy IsNot Nothing Then
            If i_budgetcategorytransaction.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_budgetcategorytransaction.LastModifiedBy)
            End If
        End If
        If i_budgetcategorytransaction.LastModifiedOn IsNot Nothing Then
            If i_budgetcategorytransaction.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_budgetcategorytransaction.LastModifiedOn)
            End If
        End If

        ' The key parameter is bound only when the WHERE clause uses it. Without criteria, the
        ' object's BudgetCategoryTransactionId decides which row changes, and an id that matches
        ' no row gives a result of 0.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryTransactionId"), DbType.Int32, i_budgetcategorytransaction.BudgetCategoryTransactionId)
        End If

        ' ExecuteNonQuery returns the number of rows the statement changed, which becomes the
        ' function's result. 0 means no row matched the key or the criteria.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                ' Inside a transaction, the change is visible to the caller's later commands but
                ' is final only when the caller commits.
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The same close rule as in Insert: the connection is left open when the caller
            ' supplied a transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes the row whose key equals the object's BudgetCategoryTransactionId; no other property
    ''' of the object is read.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction) As Integer

        Dim retVal As Integer = Delete(i_budgetcategorytransaction, Nothing, Nothing, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction; the row count is returned.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim retVal As Integer = Delete(i_budgetcategorytransaction, Nothing, transaction, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Key-based delete inside a transaction against a named connection string.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim retVal As Integer = Delete(i_budgetcategorytransaction, Nothing, transaction, connectionStringName)
        Return retVal

    End Function

    ''' <summary>
    ''' Deletes every row that matches the raw SQL criteria. No entity is passed, so criteria must
    ''' not be empty: the full overload would then read the key from a Nothing object and throw a
    ''' NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Criteria delete against a named connection; the same non-empty requirement applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return retVal

    End Function

    ''' <summary>
    ''' Criteria delete inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer

        Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Either the criteria or the entity's key selects the rows. Non-empty criteria wins and the
    ''' entity is ignored; otherwise the entity supplies BudgetCategoryTransactionId as a parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal i_budgetcategorytransaction As i_BudgetCategoryTransaction, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from i_BudgetCategoryTransaction")
        If [String].IsNullOrEmpty(criteria) Then
            ' Example: for an entity with id 12 on a provider that prefixes @, the text is "delete
            ' from i_BudgetCategoryTransaction where BudgetCategoryTransactionId =
            ' @BudgetCategoryTransactionId", with 12 bound below.
            sqlCommand.AppendFormat(" where BudgetCategoryTransactionId =  {0}", db.BuildParameterName("BudgetCategoryTransactionId"))
        Else
            ' The criteria string goes in as written, so every row it matches is removed.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Uses the same condition as the WHERE choice above, so the key parameter is bound exactly
        ' when its placeholder is in the text.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("BudgetCategoryTransactionId"), DbType.Int32, i_budgetcategorytransaction.BudgetCategoryTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                ' The result is the number of rows deleted; 0 when nothing matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert and Update, a caller's transaction keeps its connection open.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Retrieve "

    ''' <summary>
    ''' Gets the data from table as a List
    ''' </summary>
    ''' <returns>List</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_BudgetCategoryTransaction)

        ' criteria is appended verbatim after WHERE; with Nothing or "" the query returns every
        ' row. Example: criteria "FinancialYearId = 3" gives "select * from
        ' i_BudgetCategoryTransaction where FinancialYearId = 3".
        Dim sqlQuery As String = "select * from i_BudgetCategoryTransaction"
        If Not [String].IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
        End If

        Dim db As Database
        ' The connection name falls back to the configured default here as well, when Nothing or
        ' "".
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Declared as Nothing outside the Try so the Finally block can tell whether ExecuteReader
        ' succeeded before closing.
        Dim dataReader As DbDataReader = Nothing

        Try
            ' BuildList consumes the whole reader before the Finally closes it, so the returned
            ' list does not depend on the reader staying open.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' This close runs whether BuildList finished or threw, and it is skipped if
            ' ExecuteReader itself failed and left the reader Nothing.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Gets the data from table as a List
    ''' </summary>
    ''' <returns>List</returns>
    Public Shared Function Retrieve() As List(Of i_BudgetCategoryTransaction)

        ' Empty criteria and an empty name return all rows from the default connection.
        Dim retVal As List(Of i_BudgetCategoryTransaction) = Retrieve(String.Empty, String.Empty)
        Return retVal

    End Function

    ''' <summary>
    ''' Criteria against the default connection; an empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_BudgetCategoryTransaction)

        Dim retVal As List(Of i_BudgetCategoryTransaction) = Retrieve(criteria, String.Empty)
        Return retVal

    End Function

#End Region

#Region " Retrieve By Key "

        ''' <summary>
        ''' Formats the integer key into criteria text and reuses Retrieve. Example: key 42 yields
        ''' "BudgetCategoryTransactionId = 42". A key with no row gives an empty list and so
        ''' Nothing; if more than one row matched, only the first in reader order would be returned.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal budgetcategorytransactionid As Integer, ByVal connectionStringName As String) As i_BudgetCategoryTransaction

            Dim al As List(Of i_BudgetCategoryTransaction) = Retrieve(String.Format("BudgetCategoryTransactionId = {0}", budgetcategorytransactionid), connectionStringName)
            ' Callers must check for Nothing, since a missing row is reported that way rather than
            ' by an exception.
            If al.Count = 0 Then
                Return Nothing
            Else
                Return al(0)
            End If

        End Function

        ''' <summary>
        ''' Looks up by key on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal budgetcategorytransactionid As Integer) As i_BudgetCategoryTransaction

            Dim retVal As i_BudgetCategoryTransaction = RetrieveByKey(budgetcategorytransactionid, String.Empty)
            Return retVal

        End Function

#End Region

#Region " BuildList "

    ''' <summary>
    ''' Reads each row by column name into a new object, adding rows in reader order. The reader
    ''' must expose all 36 named columns, as select * does, or the name lookup fails. A NULL column
    ''' leaves that property as the new object sets it on construction.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_BudgetCategoryTransaction)
        Dim values As New List(Of i_BudgetCategoryTransaction)()
        Dim item As i_BudgetCategoryTransaction
        ' Each iteration creates a fresh object, so no values carry over between rows; an empty
        ' result gives an empty list, not Nothing.
        While dataReader.Read()
            item = New i_BudgetCategoryTransaction()
            If Not IsDBNull(dataReader("BudgetCategoryTransactionId")) Then
                ' CType needs the stored value to convert to the property type, so the Integer,
                ' Decimal, DateTime and Boolean casts rely on the column types matching.
                item.BudgetCategoryTransactionId = CType(dataReader("BudgetCategoryTransactionId"), Integer)
            End If
            If Not IsDBNull(dataReader("BudgetCategoryId")) Then
                item.BudgetCategoryId = CType(dataReader("BudgetCategoryId"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                item.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
            End If
            If Not IsDBNull(dataReader("FinancialYearId")) Then
                item.FinancialYearId = CType(dataReader("FinancialYearId"), Integer)
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                item.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM1")) Then
                item.EstimatedAmountM1 = CType(dataReader("EstimatedAmountM1"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM2")) Then
                item.EstimatedAmountM2 = CType(dataReader("EstimatedAmountM2"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM3")) Then
                item.EstimatedAmountM3 = CType(dataReader("EstimatedAmountM3"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM4")) Then
                item.EstimatedAmountM4 = CType(dataReader("EstimatedAmountM4"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM5")) Then
                item.EstimatedAmountM5 = CType(dataReader("EstimatedAmountM5"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM6")) Then
                item.EstimatedAmountM6 = CType(dataReader("EstimatedAmountM6"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM7")) Then
                item.EstimatedAmountM7 = CType(dataReader("EstimatedAmountM7"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM8")) Then
                item.EstimatedAmountM8 = CType(dataReader("EstimatedAmountM8"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM9")) Then
                item.EstimatedAmountM9 = CType(dataReader("EstimatedAmountM9"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM10")) Then
                item.EstimatedAmountM10 = CType(dataReader("EstimatedAmountM10"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM11")) Then
                item.EstimatedAmountM11 = CType(dataReader("EstimatedAmountM11"), Decimal)
            End If
            If Not IsDBNull(dataReader("EstimatedAmountM12")) Then
                item.EstimatedAmountM12 = CType(dataReader("EstimatedAmountM12"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount1")) Then
                item.SanctionedAmount1 = CType(dataReader("SanctionedAmount1"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount2")) Then
                item.SanctionedAmount2 = CType(dataReader("SanctionedAmount2"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount3")) Then
                item.SanctionedAmount3 = CType(dataReader("SanctionedAmount3"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount4")) Then
                item.SanctionedAmount4 = CType(dataReader("SanctionedAmount4"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount5")) Then
                item.SanctionedAmount5 = CType(dataReader("SanctionedAmount5"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount6")) Then
                item.SanctionedAmount6 = CType(dataReader("SanctionedAmount6"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount7")) Then
                item.SanctionedAmount7 = CType(dataReader("SanctionedAmount7"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount8")) Then
                item.SanctionedAmount8 = CType(dataReader("SanctionedAmount8"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount9")) Then
                item.SanctionedAmount9 = CType(dataReader("SanctionedAmount9"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount10")) Then
                item.SanctionedAmount10 = CType(dataReader("SanctionedAmount10"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount11")) Then
                item.SanctionedAmount11 = CType(dataReader("SanctionedAmount11"), Decimal)
            End If
            If Not IsDBNull(dataReader("SanctionedAmount12")) Then
                item.SanctionedAmount12 = CType(dataReader("SanctionedAmount12"), Decimal)
            End If
            If Not IsDBNull(dataReader("ApprovedBy")) Then
                item.ApprovedBy = CType(dataReader("ApprovedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("ApprovedOn")) Then
                item.ApprovedOn = CType(dataReader("ApprovedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("IsSupplementary")) Then
                item.IsSupplementary = CType(dataReader("IsSupplementary"), Boolean)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                item.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                item.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                item.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                item.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            values.Add(item)
        End While
        ' The list holds one object per row read.
        Return values
    End Function

#End Region

#Region " ToListOfObjects "

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows. For each row, every public
    ''' property is read from the column of the same name, so the table needs a column for each
    ''' property, including BudgetCategoryTransactionId. DBNull becomes Nothing; other values go to
    ''' SetValue as they are, which needs their runtime type to fit the property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_BudgetCategoryTransaction)
        Dim dr As DataRow
        Dim rowIndex As Integer
        Dim item As i_BudgetCategoryTransaction
        Dim values As List(Of i_BudgetCategoryTransaction)
        Dim properties() As PropertyInfo

        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            values = New List(Of i_BudgetCategoryTransaction)()
            ' This first instance exists only to fetch the property list once; it is replaced for
            ' each row inside the loop.
            item = New i_BudgetCategoryTransaction()
            properties = item.GetType().GetProperties()
            For rowIndex = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowIndex)
                ' A new object per row keeps rows independent; reusing one instance would make
                ' every list entry the same object.
                item = New i_BudgetCategoryTransaction()
                For Each prop As PropertyInfo In properties
                    ' dr(prop.Name) looks the column up by name, so a DataTable without that
                    ' column makes the indexer throw. The DBNull test prevents SetValue from
                    ' receiving a DBNull, which no property type accepts.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(item, Nothing, Nothing)
                    Else
                        prop.SetValue(item, dr(prop.Name), Nothing)
                    End If
                Next
                values.Add(item)
            Next
            item = Nothing
            properties = Nothing
            Return values
        End If
    End Function

#End Region

#Region " ToDataTable "

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' list item. An empty list returns Nothing rather than an empty table, and a Nothing list
    ''' throws when Count is read. Its column names match what ToListOfObjects reads back.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal i_budgetcategorytransactionList As List(Of i_BudgetCategoryTransaction)) As DataTable
        Dim dr As DataRow
        Dim dt As DataTable
        Dim index As Integer
        Dim item As i_BudgetCategoryTransaction
        Dim properties() As PropertyInfo

        If i_budgetcategorytransactionList.Count = 0 Then
            Return Nothing
        Else
            ' Properties come from the first item's runtime type; every item is then read with
            ' that same PropertyInfo array.
            properties = i_budgetcategorytransactionList(0).GetType().GetProperties()
            dt = New DataTable()
            For index = 0 To properties.Length - 1
                Dim prop As PropertyInfo = properties(index)
                ' Nullable properties are generic, and a DataColumn cannot take Nullable(Of T) as
                ' its type, so the underlying type name is cut out of the type's string form.
                ' Example: "System.Nullable`1[System.Int32]" becomes "[System.Int32]" after
                ' Substring at the first "[", then "System.Int32" once the brackets are removed.
                ' Type.GetType then runs with throwOnError False and ignoreCase True.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as Integer or String are used directly as
                    ' the column type.
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next
            For index = 0 To i_budgetcategorytransactionList.Count - 1
                item = i_budgetcategorytransactionList(index)
                dr = dt.NewRow()
                For Each prop As PropertyInfo In properties
                    ' GetValue is called once for the test and again for the value. A Nothing
                    ' property, which includes an unset nullable, becomes DBNull.Value because a
                    ' DataRow stores nulls that way.
                    If prop.GetValue(item, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(item, Nothing)
                    End If
                Next
                ' The row joins the table only after all its properties are filled, so no
                ' partially filled row is added.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End If
    End Function

#End Region

End Class
#End Region
End Namespace
