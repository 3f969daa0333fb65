#Region " Imports "
Imports System
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Shared-only data-access class for the x_DemandDraftPayable table. Each member builds its own
    ''' Database from a connection-string name and falls back to ConfigManager.ConnectionStringName
    ''' when that name is empty or Nothing. Writes go through Insert, Update and Delete, which
    ''' accept an optional DbTransaction. Reads go through Retrieve, which passes a data reader to
    ''' BuildList. ToListOfObjects and ToDataTable use reflection to convert between entity lists
    ''' and DataTables.
    ''' </summary>
    Public Class x_DemandDraftPayableDalc
#Region "Insert Methods"
        ''' <summary>
        ''' Plain insert on the default connection with no transaction. The literal 0 passed to the
        ''' ByRef id parameter is a temporary, so the identity the database generates is not handed
        ''' back. Use an overload with a ByRef DemandDraftPayableId to receive it.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable)
            Insert(x_demanddraftpayable, DirectCast(Nothing, DbTransaction), String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Same as the single-argument insert but against the named connection string. The
        ''' generated id is discarded because a literal is passed ByRef.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal connectionStringName As String)
            Insert(x_demanddraftpayable, DirectCast(Nothing, DbTransaction), connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts on the default connection. The caller's variable is passed straight through
        ''' ByRef, so it receives the new identity value.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByRef DemandDraftPayableId As Int32)
            Insert(x_demanddraftpayable, DirectCast(Nothing, DbTransaction), String.Empty, DemandDraftPayableId)
        End Sub

        ''' <summary>
        ''' Named connection plus ByRef id. The caller's variable is assigned only after
        ''' ExecuteScalar returns, so if the insert throws it keeps its previous value.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal connectionStringName As String, ByRef DemandDraftPayableId As Int32)
            Insert(x_demanddraftpayable, DirectCast(Nothing, DbTransaction), connectionStringName, DemandDraftPayableId)
        End Sub

        ''' <summary>
        ''' Inserts inside the caller's transaction on the default connection. The new id comes back
        ''' through DemandDraftPayableId, so later commands in the same transaction can use it
        ''' before commit.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction, ByRef DemandDraftPayableId As Int32)
            Insert(x_demanddraftpayable, transaction, String.Empty, DemandDraftPayableId)
        End Sub

        ''' <summary>
        ''' Transaction and named connection, with the id discarded. With a transaction, the command
        ''' is executed through the transaction and its connection rather than one the Database
        ''' opens itself.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(x_demanddraftpayable, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Transaction on the default connection, with the generated id discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction)
            Insert(x_demanddraftpayable, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Builds a parameterised INSERT covering all 21 data columns and binds each value from the
        ''' entity. It runs the statement with ExecuteScalar and stores the identity returned by the
        ''' trailing select into DemandDraftPayableId. DemandDraftPayableId itself is not in the
        ''' column list, so the database generates it. The entity must not be Nothing, because every
        ''' property is read without a guard.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DemandDraftPayableId As Int32)
            Dim databaseInstance As Database

            ' if connection string name is not provided then try load it from config manager class
            If String.IsNullOrEmpty(connectionStringName) Then
                ' An empty string and Nothing are treated alike, so every shorter overload that
                ' passes String.Empty ends up on the configured default connection.
                databaseInstance = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use connection string name to load the db
                databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' val is reused for every column: before each AddInParameter call it holds either the
            ' property value or DBNull.Value.
            Dim dbCommand As DbCommand
            Dim val As Object
            Dim commandText As New StringBuilder

            ' This column list and the placeholders appended below must stay in the same order and
            ' count. Adding a column means adding it here, adding a placeholder and adding an
            ' AddInParameter call.
            commandText.Append("insert into x_DemandDraftPayable(")
            commandText.Append("[DemandDraftDate], [CreditTransactionDate], [DebitTransactionDate], [AccountHeadId], [BankListId], [BranchListId], [InstrumentNumber], [Amount], [OurCommission], [OtherBankCommission], [InFavourOf], [IsPrinted], [IsPresented], [IsRealised], [CreditTransactionId], [DebitTransactionId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [BatchTransactionId]")
            commandText.Append(") values( ")
            ' BuildParameterName gives the provider's parameter form (for SQL Server,
            ' "@DemandDraftDate"). The same call names the bound parameter below, so the two must
            ' produce identical text.
            commandText.AppendFormat("{0}", databaseInstance.BuildParameterName("DemandDraftDate"))
            ' Every placeholder after the first is preceded by a comma, giving "values(
            ' @DemandDraftDate,@CreditTransactionDate,...)".
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("CreditTransactionDate"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("DebitTransactionDate"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("AccountHeadId"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("BankListId"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("BranchListId"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("InstrumentNumber"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("Amount"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("OurCommission"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("OtherBankCommission"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("InFavourOf"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("IsPrinted"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("IsPresented"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("IsRealised"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("CreditTransactionId"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("DebitTransactionId"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("CreatedBy"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("CreatedOn"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("LastModifiedBy"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("LastModifiedOn"))
            commandText.AppendFormat(",{0}", databaseInstance.BuildParameterName("BatchTransactionId"))
            commandText.Append(")")
            ' scope_identity() returns the identity created by this INSERT in the same scope, so
            ' identities created by triggers do not change it. The select makes that value the
            ' scalar result of the batch.
            commandText.Append(" select scope_identity()")

            ' GetSqlStringCommand wraps the finished text in a text command; parameters are
            ' attached to it afterwards.
            dbCommand = databaseInstance.GetSqlStringCommand(commandText.ToString())

            ' A date counts as unset when it is Nothing or when it equals DateTime.MinValue, and
            ' either case stores NULL. For example, a DemandDraftDate of DateTime.MinValue is
            ' inserted as NULL, not as the year-1 date.
            If x_demanddraftpayable.DemandDraftDate IsNot Nothing AndAlso x_demanddraftpayable.DemandDraftDate.Value <> DateTime.MinValue Then
                val = x_demanddraftpayable.DemandDraftDate
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DemandDraftDate"), DbType.DateTime, val)

            If x_demanddraftpayable.CreditTransactionDate IsNot Nothing AndAlso x_demanddraftpayable.CreditTransactionDate.Value <> DateTime.MinValue Then
                val = x_demanddraftpayable.CreditTransactionDate
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionDate"), DbType.DateTime, val)

            If x_demanddraftpayable.DebitTransactionDate IsNot Nothing AndAlso x_demanddraftpayable.DebitTransactionDate.Value <> DateTime.MinValue Then
                val = x_demanddraftpayable.DebitTransactionDate
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionDate"), DbType.DateTime, val)

            ' Non-date fields map only Nothing to NULL here. An Int32.MinValue or Decimal.MinValue
            ' is inserted as an ordinary number, whereas Update turns those values into NULL.
            If x_demanddraftpayable.AccountHeadId IsNot Nothing Then
                val = x_demanddraftpayable.AccountHeadId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("AccountHeadId"), DbType.Int32, val)

            If x_demanddraftpayable.BankListId IsNot Nothing Then
                val = x_demanddraftpayable.BankListId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BankListId"), DbType.Int32, val)

            If x_demanddraftpayable.BranchListId IsNot Nothing Then
                val = x_demanddraftpayable.BranchListId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BranchListId"), DbType.Int32, val)

            If x_demanddraftpayable.InstrumentNumber IsNot Nothing Then
                val = x_demanddraftpayable.InstrumentNumber
            Else
                val = DBNull.Value
            End If
            ' InstrumentNumber is bound as Int32, matching the CInt conversion BuildList uses when
            ' reading it back.
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("InstrumentNumber"), DbType.Int32, val)

            If x_demanddraftpayable.Amount IsNot Nothing Then
                val = x_demanddraftpayable.Amount
            Else
                val = DBNull.Value
            End If
            ' Amount, OurCommission and OtherBankCommission are bound as DbType.Decimal, matching
            ' the CDec conversion in BuildList. A value of 0 is stored as 0, not NULL.
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("Amount"), DbType.Decimal, val)

            If x_demanddraftpayable.OurCommission IsNot Nothing Then
                val = x_demanddraftpayable.OurCommission
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OurCommission"), DbType.Decimal, val)

            If x_demanddraftpayable.OtherBankCommission IsNot Nothing Then
                val = x_demanddraftpayable.OtherBankCommission
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OtherBankCommission"), DbType.Decimal, val)

            If x_demanddraftpayable.InFavourOf IsNot Nothing Then
                val = x_demanddraftpayable.InFavourOf
            Else
                val = DBNull.Value
            End If
            ' InFavourOf is the only string column. An empty string is not Nothing, so it is
            ' stored as an empty string rather than NULL.
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("InFavourOf"), DbType.String, val)

            If x_demanddraftpayable.IsPrinted IsNot Nothing Then
                val = x_demanddraftpayable.IsPrinted
            Else
                val = DBNull.Value
            End If
            ' The three flags are nullable booleans. Nothing stores NULL, so a row can hold a flag
            ' that is neither true nor false.
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsPrinted"), DbType.Boolean, val)

            If x_demanddraftpayable.IsPresented IsNot Nothing Then
                val = x_demanddraftpayable.IsPresented
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsPresented"), DbType.Boolean, val)

            If x_demanddraftpayable.IsRealised IsNot Nothing Then
                val = x_demanddraftpayable.IsRealised
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsRealised"), DbType.Boolean, val)

            If x_demanddraftpayable.CreditTransactionId IsNot Nothing Then
                val = x_demanddraftpayable.CreditTransactionId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionId"), DbType.Int32, val)

            If x_demanddraftpayable.DebitTransactionId IsNot Nothing Then
                val = x_demanddraftpayable.DebitTransactionId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionId"), DbType.Int32, val)

            If x_demanddraftpayable.CreatedBy IsNot Nothing Then
                val = x_demanddraftpayable.CreatedBy
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, val)

            ' CreatedOn and LastModifiedOn are taken from the entity as given. This method does
            ' not stamp the current time, so callers must set these values themselves.
            If x_demanddraftpayable.CreatedOn IsNot Nothing AndAlso x_demanddraftpayable.CreatedOn.Value <> DateTime.MinValue Then
                val = x_demanddraftpayable.CreatedOn
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, val)

            If x_demanddraftpayable.LastModifiedBy IsNot Nothing Then
                val = x_demanddraftpayable.LastModifiedBy
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, val)

            If x_demanddraftpayable.LastModifiedOn IsNot Nothing AndAlso x_demanddraftpayable.LastModifiedOn.Value <> DateTime.MinValue Then
                val = x_demanddraftpayable.LastModifiedOn
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

            If x_demanddraftpayable.BatchTransactionId IsNot Nothing Then
                val = x_demanddraftpayable.BatchTransactionId
            Else
                val = DBNull.Value
            End If
            databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BatchTransactionId"), DbType.Int32, val)

            ' Without a transaction, the Database opens a connection for this call. With a
            ' transaction, the command runs on the transaction's connection, and the caller
            ' decides when to commit or roll back.
            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the first column of the first row, here the
                    ' scope_identity value as a decimal. CInt converts it, so 1042D becomes 1042.
                    DemandDraftPayableId = CInt(databaseInstance.ExecuteScalar(dbCommand))
                Else
                    DemandDraftPayableId = CInt(databaseInstance.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                ' The connection is closed only when no transaction was passed. A transaction's
                ' connection belongs to the caller and must stay open until that transaction ends.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates the row whose key is the entity's DemandDraftPayableId, on the default
        ''' connection with no transaction. Returns the affected row count.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, Nothing, Nothing, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, Nothing, transaction, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Key-based update inside a transaction on a named connection. Nothing is passed as
        ''' criteria, so the WHERE clause uses the entity's key.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, Nothing, transaction, connectionStringName)
            Return iRows
        End Function

        ''' <summary>
        ''' Updates every row matching criteria, a raw SQL condition appended after WHERE, setting
        ''' each column whose property is not Nothing. The entity's key is ignored on this path.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal criteria As String) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, criteria, Nothing, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Criteria-based update against a named connection, with no transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, criteria, Nothing, connectionStringName)
            Return iRows
        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Dim iRows As Int32 = Update(x_demanddraftpayable, criteria, transaction, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Builds a partial UPDATE in which only properties that are not Nothing become SET
        ''' assignments. Nothing therefore means "leave the column unchanged", not "set NULL". To
        ''' write NULL, set a date to DateTime.MinValue or a number to its type's MinValue. Returns
        ''' the affected row count, or 0 without executing anything when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim iRows As Int32
            Dim databaseInstance As Database

            ' if connection string name is not provided then try load it from config manager class
            If String.IsNullOrEmpty(connectionStringName) Then
                databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use connection string name to load the db
                databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim commandText As New StringBuilder

            ' Each block appends ", " only when commandText already holds an assignment, so the
            ' first set property gets no leading comma. With only Amount and IsPrinted set, the
            ' text becomes "Amount = @Amount, IsPrinted = @IsPrinted".
            If x_demanddraftpayable.DemandDraftDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("DemandDraftDate = {0}", databaseInstance.BuildParameterName("DemandDraftDate"))
            End If
            If x_demanddraftpayable.CreditTransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("CreditTransactionDate = {0}", databaseInstance.BuildParameterName("CreditTransactionDate"))
            End If
            If x_demanddraftpayable.DebitTransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("DebitTransactionDate = {0}", databaseInstance.BuildParameterName("DebitTransactionDate"))
            End If
            If x_demanddraftpayable.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("AccountHeadId = {0}", databaseInstance.BuildParameterName("AccountHeadId"))
            End If
            If x_demanddraftpayable.BankListId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("BankListId = {0}", databaseInstance.BuildParameterName("BankListId"))
            End If
            If x_demanddraftpayable.BranchListId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("BranchListId = {0}", databaseInstance.BuildParameterName("BranchListId"))
            End If
            If x_demanddraftpayable.InstrumentNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("InstrumentNumber = {0}", databaseInstance.BuildParameterName("InstrumentNumber"))
            End If
            If x_demanddraftpayable.Amount IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("Amount = {0}", databaseInstance.BuildParameterName("Amount"))
            End If
            If x_demanddraftpayable.OurCommission IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("OurCommission = {0}", databaseInstance.BuildParameterName("OurCommission"))
            End If
            If x_demanddraftpayable.OtherBankCommission IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("OtherBankCommission = {0}", databaseInstance.BuildParameterName("OtherBankCommission"))
            End If
            If x_demanddraftpayable.InFavourOf IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("InFavourOf = {0}", databaseInstance.BuildParameterName("InFavourOf"))
            End If
            If x_demanddraftpayable.IsPrinted IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("IsPrinted = {0}", databaseInstance.BuildParameterName("IsPrinted"))
            End If
            If x_demanddraftpayable.IsPresented IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("IsPresented = {0}", databaseInstance.BuildParameterName("IsPresented"))
            End If
            If x_demanddraftpayable.IsRealised IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("IsRealised = {0}", databaseInstance.BuildParameterName("IsRealised"))
            End If
            If x_demanddraftpayable.CreditTransactionId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("CreditTransactionId = {0}", databaseInstance.BuildParameterName("CreditTransactionId"))
            End If
            If x_demanddraftpayable.DebitTransactionId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("DebitTransactionId = {0}", databaseInstance.BuildParameterName("DebitTransactionId"))
            End If
            If x_demanddraftpayable.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("CreatedBy = {0}", databaseInstance.BuildParameterName("CreatedBy"))
            End If
            ' CreatedBy and CreatedOn are treated like any other field. An entity loaded by
            ' Retrieve and then passed here therefore rewrites them with the loaded values.
            If x_demanddraftpayable.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("CreatedOn = {0}", databaseInstance.BuildParameterName("CreatedOn"))
            End If
            If x_demanddraftpayable.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("LastModifiedBy = {0}", databaseInstance.BuildParameterName("LastModifiedBy"))
            End If
            If x_demanddraftpayable.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("LastModifiedOn = {0}", databaseInstance.BuildParameterName("LastModifiedOn"))
            End If
            If x_demanddraftpayable.BatchTransactionId IsNot Nothing Then
                If Not String.IsNullOrEmpty(commandText.ToString()) Then commandText.Append(", ")
                commandText.AppendFormat("BatchTransactionId = {0}", databaseInstance.BuildParameterName("BatchTransactionId"))
            End If

            ' No property was set, so there is no SET list. Returning here avoids building "update
            ' ... set  where ...". The caller cannot tell this 0 apart from an update that matched
            ' no row.
            If commandText.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the statement targets one row by key, for example "... IsPrinted =
            ' @IsPrinted  where  DemandDraftPayableId = @DemandDraftPayableId". With criteria, the
            ' caller's text is used verbatim as the condition.
            If String.IsNullOrEmpty(criteria) Then
                commandText.AppendFormat("  where  DemandDraftPayableId = {0}", databaseInstance.BuildParameterName("DemandDraftPayableId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set " prefix is inserted at position 0 only now. Both the comma test
            ' and the empty check above rely on commandText holding nothing but assignments;
            ' writing the prefix first would give the first assignment a leading comma.
            commandText.Insert(0, "update x_DemandDraftPayable set ")

            ' The command text is final at this point, so each placeholder in it needs exactly one
            ' parameter added below.
            dbCommand = databaseInstance.GetSqlStringCommand(commandText.ToString())


            ' Parameters are added under the same Nothing checks as the SET assignments above, so
            ' each placeholder gets exactly one bound value. The two condition chains must be kept
            ' in step.
            If x_demanddraftpayable.DemandDraftDate IsNot Nothing Then
                ' DateTime.MinValue is the marker for "store NULL": the column is still assigned,
                ' but DBNull.Value is bound instead of the date.
                If x_demanddraftpayable.DemandDraftDate.Value = DateTime.MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DemandDraftDate"), DbType.DateTime, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DemandDraftDate"), DbType.DateTime, x_demanddraftpayable.DemandDraftDate)
                End If
            End If
            If x_demanddraftpayable.CreditTransactionDate IsNot Nothing Then
                If x_demanddraftpayable.CreditTransactionDate.Value = DateTime.MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionDate"), DbType.DateTime, x_demanddraftpayable.CreditTransactionDate)
                End If
            End If
            If x_demanddraftpayable.DebitTransactionDate IsNot Nothing Then
                If x_demanddraftpayable.DebitTransactionDate.Value = DateTime.MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionDate"), DbType.DateTime, x_demanddraftpayable.DebitTransactionDate)
                End If
            End If
            If x_demanddraftpayable.AccountHeadId IsNot Nothing Then
                ' Int32.MinValue plays the same role for integer columns. For example, setting
                ' AccountHeadId to Int32.MinValue clears that column to NULL.
                If x_demanddraftpayable.AccountHeadId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("AccountHeadId"), DbType.Int32, x_demanddraftpayable.AccountHeadId)
                End If
            End If
            If x_demanddraftpayable.BankListId IsNot Nothing Then
                If x_demanddraftpayable.BankListId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BankListId"), DbType.Int32, x_demanddraftpayable.BankListId)
                End If
            End If
            If x_demanddraftpayable.BranchListId IsNot Nothing Then
                If x_demanddraftpayable.BranchListId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BranchListId"), DbType.Int32, x_demanddraftpayable.BranchListId)
                End If
            End If
            If x_demanddraftpayable.InstrumentNumber IsNot Nothing Then
                If x_demanddraftpayable.InstrumentNumber.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("InstrumentNumber"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("InstrumentNumber"), DbType.Int32, x_demanddraftpayable.InstrumentNumber)
                End If
            End If
            If x_demanddraftpayable.Amount IsNot Nothing Then
                ' Decimal.MinValue is the NULL marker for the money columns. Any other value,
                ' including 0, is written as given.
                If x_demanddraftpayable.Amount.Value = [Decimal].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("Amount"), DbType.Decimal, x_demanddraftpayable.Amount)
                End If
            End If
            If x_demanddraftpayable.OurCommission IsNot Nothing Then
                If x_demanddraftpayable.OurCommission.Value = [Decimal].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OurCommission"), DbType.Decimal, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OurCommission"), DbType.Decimal, x_demanddraftpayable.OurCommission)
                End If
            End If
            If x_demanddraftpayable.OtherBankCommission IsNot Nothing Then
                If x_demanddraftpayable.OtherBankCommission.Value = [Decimal].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OtherBankCommission"), DbType.Decimal, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("OtherBankCommission"), DbType.Decimal, x_demanddraftpayable.OtherBankCommission)
                End If
            End If
            ' InFavourOf and the three flags have no NULL marker. Any non-Nothing value, including
            ' an empty string or False, is written as given, so Update cannot clear these columns
            ' to NULL.
            If x_demanddraftpayable.InFavourOf IsNot Nothing Then
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("InFavourOf"), DbType.String, x_demanddraftpayable.InFavourOf)
            End If
            If x_demanddraftpayable.IsPrinted IsNot Nothing Then
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsPrinted"), DbType.Boolean, x_demanddraftpayable.IsPrinted)
            End If
            If x_demanddraftpayable.IsPresented IsNot Nothing Then
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsPresented"), DbType.Boolean, x_demanddraftpayable.IsPresented)
            End If
            If x_demanddraftpayable.IsRealised IsNot Nothing Then
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("IsRealised"), DbType.Boolean, x_demanddraftpayable.IsRealised)
            End If
            If x_demanddraftpayable.CreditTransactionId IsNot Nothing Then
                If x_demanddraftpayable.CreditTransactionId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreditTransactionId"), DbType.Int32, x_demanddraftpayable.CreditTransactionId)
                End If
            End If
            If x_demanddraftpayable.DebitTransactionId IsNot Nothing Then
                If x_demanddraftpayable.DebitTransactionId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DebitTransactionId"), DbType.Int32, x_demanddraftpayable.DebitTransactionId)
                End If
            End If
            If x_demanddraftpayable.CreatedBy IsNot Nothing Then
                If x_demanddraftpayable.CreatedBy.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedBy"), DbType.Int32, x_demanddraftpayable.CreatedBy)
                End If
            End If
            If x_demanddraftpayable.CreatedOn IsNot Nothing Then
                If x_demanddraftpayable.CreatedOn.Value = DateTime.MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("CreatedOn"), DbType.DateTime, x_demanddraftpayable.CreatedOn)
                End If
            End If
            If x_demanddraftpayable.LastModifiedBy IsNot Nothing Then
                If x_demanddraftpayable.LastModifiedBy.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedBy"), DbType.Int32, x_demanddraftpayable.LastModifiedBy)
                End If
            End If
            If x_demanddraftpayable.LastModifiedOn IsNot Nothing Then
                If x_demanddraftpayable.LastModifiedOn.Value = DateTime.MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_demanddraftpayable.LastModifiedOn)
                End If
            End If
            If x_demanddraftpayable.BatchTransactionId IsNot Nothing Then
                If x_demanddraftpayable.BatchTransactionId.Value = [Int32].MinValue Then
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BatchTransactionId"), DbType.Int32, DBNull.Value)
                Else
                    databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("BatchTransactionId"), DbType.Int32, x_demanddraftpayable.BatchTransactionId)
                End If
            End If

            ' The key parameter is bound only when the default WHERE clause was built, because
            ' caller criteria leave no @DemandDraftPayableId placeholder. The key value comes from
            ' the entity, so it must be set for a key-based update.
            If String.IsNullOrEmpty(criteria) Then
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DemandDraftPayableId"), DbType.Int32, x_demanddraftpayable.DemandDraftPayableId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the UPDATE affected, which
                    ' becomes the method's result.
                    iRows = databaseInstance.ExecuteNonQuery(dbCommand)
                Else
                    iRows = databaseInstance.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw (ex)
            Finally
                ' Same rule as in Insert: the connection is closed only when the Database, not a
                ' caller's transaction, owns it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return iRows
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose key is the entity's DemandDraftPayableId, on the default
        ''' connection with no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftpayable As x_DemandDraftPayable) As Int32
            Dim iRows As Int32 = Delete(x_demanddraftpayable, Nothing, Nothing, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction) As Int32
            Dim iRows As Int32 = Delete(x_demanddraftpayable, Nothing, transaction, String.Empty)
            Return iRows
        End Function


        ''' <summary>
        ''' Key-based delete inside a transaction on a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim iRows As Int32 = Delete(x_demanddraftpayable, Nothing, transaction, connectionStringName)
            Return iRows
        End Function


        ''' <summary>
        ''' Deletes every row matching criteria, a raw SQL condition, with no entity needed.
        ''' criteria must not be empty: an empty value switches the full overload to the key path,
        ''' which reads the key from the Nothing entity.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Dim iRows As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
            Return iRows
        End Function

        ''' <summary>
        ''' Criteria-based delete against a named connection. The same non-empty rule for criteria
        ''' applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Dim iRows As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return iRows
        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction. The same non-empty rule for
        ''' criteria applies.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Dim iRows As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
            Return iRows
        End Function


        ''' <summary>
        ''' Builds "delete from x_DemandDraftPayable where ..." on either the entity's key or the
        ''' caller's criteria, runs it and returns the affected row count. Criteria wins when it is
        ''' non-empty, and the entity is read only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal x_demanddraftpayable As x_DemandDraftPayable, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim databaseInstance As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim iRows As Int32
            Dim commandText As New StringBuilder
            ' AppendFormat is given no placeholders here, so the text is appended unchanged.
            commandText.AppendFormat("delete from x_DemandDraftPayable")

            If String.IsNullOrEmpty(criteria) Then
                ' With no criteria and an entity whose key is 42, the text is "delete from
                ' x_DemandDraftPayable where DemandDraftPayableId =  @DemandDraftPayableId", and
                ' 42 is bound below.
                commandText.AppendFormat(" where DemandDraftPayableId =  {0}", databaseInstance.BuildParameterName("DemandDraftPayableId"))
            Else
                commandText.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = databaseInstance.GetSqlStringCommand(commandText.ToString())

            If String.IsNullOrEmpty(criteria) Then
                ' Bound only on the key path, mirroring the condition that chose the WHERE clause
                ' above.
                databaseInstance.AddInParameter(dbCommand, databaseInstance.BuildParameterName("DemandDraftPayableId"), DbType.Int32, x_demanddraftpayable.DemandDraftPayableId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns how many rows were removed: 0 when nothing matched,
                    ' possibly several for broad criteria.
                    iRows = databaseInstance.ExecuteNonQuery(dbCommand)
                Else
                    iRows = databaseInstance.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw (ex)
            Finally
                ' The connection is closed only when no transaction was supplied.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return iRows
        End Function
#End Region

#Region "Retrieve Method"

        ''' <summary>
        ''' Selects all columns, optionally filtered by criteria appended after WHERE, and maps the
        ''' rows through BuildList. Empty or Nothing criteria return every row. Criteria that match
        ''' nothing return an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_DemandDraftPayable)
            Dim databaseInstance As Database
            Dim dataReader As IDataReader
            ' "select *" matches what BuildList expects, since it reads every column by name. A
            ' narrower select list would make one of its column lookups fail.
            Dim commandText As String = "select * from x_DemandDraftPayable"

            If Not String.IsNullOrEmpty(criteria) Then
                ' criteria is appended as raw SQL text, for example "IsRealised = 1" gives "select
                ' * from x_DemandDraftPayable where IsRealised = 1".
                commandText = (commandText + " where " & criteria)
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                databaseInstance = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else

                databaseInstance = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' dataReader starts as Nothing so the Finally check is valid even when ExecuteReader
            ' itself throws.
            dataReader = Nothing
            Try

                dataReader = CType(databaseInstance.ExecuteReader(CommandType.Text, commandText), IDataReader)
                ' The Return inside Try still runs Finally, but only after BuildList has read
                ' every row, so the reader is closed once the list is complete.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader releases the connection it was opened on, since no
                ' transaction is involved here.
                If ((dataReader IsNot Nothing) _
                            AndAlso Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Every row of the table, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_DemandDraftPayable)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function
        ''' <summary>
        ''' Filtered rows on the default connection; criteria is a raw SQL condition such as
        ''' "IsPrinted = 0".
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_DemandDraftPayable)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region "Retrieve By Key Method"

        ''' <summary>
        ''' Formats the key into a criteria string and reuses Retrieve; for example, 42 gives
        ''' "DemandDraftPayableId = 42". Because the key is an Int32, the formatted text is always a
        ''' plain number. Returns Nothing when no row matches, otherwise the first item of the list.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal demanddraftpayableid As Int32, ByVal connectionStringName As String) As x_DemandDraftPayable
            Dim x_demanddraftpayable As List(Of x_DemandDraftPayable) = Retrieve(String.Format("DemandDraftPayableId = {0}", demanddraftpayableid), connectionStringName)

            ' An empty list means no row has that key, so callers must check the result for
            ' Nothing.
            If x_demanddraftpayable.Count = 0 Then
                RetrieveByKey = Nothing
            Else
                RetrieveByKey = x_demanddraftpayable(0)
            End If
        End Function

        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal demanddraftpayableid As Int32) As x_DemandDraftPayable
            RetrieveByKey = RetrieveByKey(demanddraftpayableid, String.Empty)
        End Function

#End Region

#Region "Build List"

        ''' <summary>
        ''' Turns each reader row into a new x_DemandDraftPayable, copying every column by name with
        ''' CInt, CDate, CDec, CStr or CBool. DBNull columns are skipped, so a NULL in the database
        ''' comes back as an unset (Nothing) property. The reader is read to the end here but closed
        ''' by Retrieve.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_DemandDraftPayable)
            Dim x_demanddraftpayableList As New List(Of x_DemandDraftPayable)
            Dim x_demanddraftpayable As x_DemandDraftPayable

            ' Read advances one row at a time and returns False after the last row, so an empty
            ' result set yields an empty list.
            While dataReader.Read()
                x_demanddraftpayable = New x_DemandDraftPayable
                ' IsDBNull is checked before each conversion because CInt, CDate and the others
                ' throw when given DBNull.Value.
                If Not IsDBNull(dataReader("DemandDraftPayableId")) Then x_demanddraftpayable.DemandDraftPayableId = CInt(dataReader("DemandDraftPayableId"))
                If Not IsDBNull(dataReader("DemandDraftDate")) Then x_demanddraftpayable.DemandDraftDate = CDate(dataReader("DemandDraftDate"))
                If Not IsDBNull(dataReader("CreditTransactionDate")) Then x_demanddraftpayable.CreditTransactionDate = CDate(dataReader("CreditTransactionDate"))
                If Not IsDBNull(dataReader("DebitTransactionDate")) Then x_demanddraftpayable.DebitTransactionDate = CDate(dataReader("DebitTransactionDate"))
                If Not IsDBNull(dataReader("AccountHeadId")) Then x_demanddraftpayable.AccountHeadId = CInt(dataReader("AccountHeadId"))
                If Not IsDBNull(dataReader("BankListId")) Then x_demanddraftpayable.BankListId = CInt(dataReader("BankListId"))
                If Not IsDBNull(dataReader("BranchListId")) Then x_demanddraftpayable.BranchListId = CInt(dataReader("BranchListId"))
                If Not IsDBNull(dataReader("InstrumentNumber")) Then x_demanddraftpayable.InstrumentNumber = CInt(dataReader("InstrumentNumber"))
                If Not IsDBNull(dataReader("Amount")) Then x_demanddraftpayable.Amount = CDec(dataReader("Amount"))
                If Not IsDBNull(dataReader("OurCommission")) Then x_demanddraftpayable.OurCommission = CDec(dataReader("OurCommission"))
                If Not IsDBNull(dataReader("OtherBankCommission")) Then x_demanddraftpayable.OtherBankCommission = CDec(dataReader("OtherBankCommission"))
                If Not IsDBNull(dataReader("InFavourOf")) Then x_demanddraftpayable.InFavourOf = CStr(dataReader("InFavourOf"))
                If Not IsDBNull(dataReader("IsPrinted")) Then x_demanddraftpayable.IsPrinted = CBool(dataReader("IsPrinted"))
                If Not IsDBNull(dataReader("IsPresented")) Then x_demanddraftpayable.IsPresented = CBool(dataReader("IsPresented"))
                If Not IsDBNull(dataReader("IsRealised")) Then x_demanddraftpayable.IsRealised = CBool(dataReader("IsRealised"))
                If Not IsDBNull(dataReader("CreditTransactionId")) Then x_demanddraftpayable.CreditTransactionId = CInt(dataReader("CreditTransactionId"))
                If Not IsDBNull(dataReader("DebitTransactionId")) Then x_demanddraftpayable.DebitTransactionId = CInt(dataReader("DebitTransactionId"))
                If Not IsDBNull(dataReader("CreatedBy")) Then x_demanddraftpayable.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then x_demanddraftpayable.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_demanddraftpayable.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_demanddraftpayable.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("BatchTransactionId")) Then x_demanddraftpayable.BatchTransactionId = CInt(dataReader("BatchTransactionId"))

                ' A fresh entity is created per row, so list items never share an instance.
                x_demanddraftpayableList.Add(x_demanddraftpayable)

            End While

            BuildList = x_demanddraftpayableList
        End Function


        ''' <summary>
        ''' Maps a DataTable back to entities by reflection, filling every public property of
        ''' x_DemandDraftPayable from the column with the same name. The table needs a column for
        ''' every property, because the DataRow indexer throws for an unknown name. Each value must
        ''' be assignable to its property's type. A table with no rows returns Nothing, not an empty
        ''' list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_DemandDraftPayable)

            Dim x_demanddraftpayableList As New List(Of x_DemandDraftPayable)
            ' This first instance only supplies the type for GetProperties; the variable is then
            ' reassigned for each row.
            Dim x_demanddraftpayable As New x_DemandDraftPayable
            Dim infoArray As PropertyInfo() = x_demanddraftpayable.GetType().GetProperties()


            If dt.Rows.Count = 0 Then
                x_demanddraftpayableList = Nothing
            Else
                For Each dr As DataRow In dt.Rows
                    x_demanddraftpayable = New x_DemandDraftPayable

                    For Each info As PropertyInfo In infoArray
                        ' DBNull becomes Nothing, leaving a nullable property unset. Any other
                        ' value is set as is, for example a boxed Int32 into a Nullable(Of Int32)
                        ' property.
                        If dr(info.Name) Is DBNull.Value Then
                            info.SetValue(x_demanddraftpayable, Nothing, Nothing)
                        Else
                            info.SetValue(x_demanddraftpayable, dr(info.Name), Nothing)
                        End If
                    Next
                    ' Each row gets its own instance, created at the top of the outer loop.
                    x_demanddraftpayableList.Add(x_demanddraftpayable)
                Next

                x_demanddraftpayable = Nothing
                infoArray = Nothing

            End If
            ToListOfObjects = x_demanddraftpayableList

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first list item, then adds
        ''' one row per item. Nullable property types are unwrapped to their underlying type for the
        ''' column, and Nothing values become DBNull. An empty list returns Nothing, and the list
        ''' itself must not be Nothing since Count is read first.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_demanddraftpayableList As List(Of x_DemandDraftPayable)) As DataTable

            Dim dataTableResult As DataTable
            Dim dr As DataRow
            Dim x_demanddraftpayable As x_DemandDraftPayable
            Dim infoArray As PropertyInfo()
            Dim intCounter As Integer

            If x_demanddraftpayableList.Count = 0 Then
                ToDataTable = Nothing
            Else


                ' The schema comes from the runtime type of item 0, so every item in the list must
                ' expose the same properties.
                infoArray = x_demanddraftpayableList(0).GetType().GetProperties()
                dataTableResult = New DataTable()
                intCounter = 0

                Do While (intCounter < infoArray.Length)

                    ' For Nullable(Of Int32), ToString gives "System.Nullable`1[System.Int32]";
                    ' the text from "[" with the brackets removed is "System.Int32". Type.GetType
                    ' then resolves that name without throwing and ignoring case. DataColumn does
                    ' not accept Nullable types, hence the unwrapping. This relies on types that
                    ' Type.GetType can find by full name alone, such as System.Int32,
                    ' System.Decimal, System.DateTime and System.Boolean.
                    If infoArray(intCounter).PropertyType.IsGenericType Then
                        dataTableResult.Columns.Add(New DataColumn(infoArray(intCounter).Name, Type.GetType(infoArray(intCounter).PropertyType.ToString().Substring(infoArray(intCounter).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic property types such as String are used for the column
                        ' unchanged.
                        dataTableResult.Columns.Add(New DataColumn(infoArray(intCounter).Name, infoArray(intCounter).PropertyType))
                    End If

                    intCounter += 1

                Loop

                intCounter = 0
                ' Rows are added in list order, so row i of the table holds list item i.
                Do While (intCounter < x_demanddraftpayableList.Count)
                    x_demanddraftpayable = (x_demanddraftpayableList(intCounter))
                    dr = dataTableResult.NewRow()

                    For loopCounter As Int32 = 0 To infoArray.Length - 1
                        ' A Nothing property is stored as DBNull.Value, which is how a DataRow
                        ' marks a missing value.
                        If infoArray(loopCounter).GetValue(x_demanddraftpayable, Nothing) Is Nothing Then
                            dr(infoArray(loopCounter).Name) = DBNull.Value
                        Else
                            dr(infoArray(loopCounter).Name) = infoArray(loopCounter).GetValue(x_demanddraftpayable, Nothing)
                        End If

                    Next
                    ' NewRow gives a row with this table's schema, but it becomes part of the
                    ' table only when Rows.Add is called.
                    dataTableResult.Rows.Add(dr)
                    intCounter += 1
                Loop

                dr = Nothing
                infoArray = Nothing
                ToDataTable = dataTableResult
            End If

        End Function
#End Region

    End Class

End Namespace
