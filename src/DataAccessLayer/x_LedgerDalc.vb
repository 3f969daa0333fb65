#Region " Imports "

Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports System.data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Maps x_Ledger objects to rows of the x_Ledger table and back, using shared methods that
    ''' build SQL text with named parameters and run it on an Enterprise Library Database. Each
    ''' public Insert, Update and Delete overload fills in defaults and forwards to one full
    ''' overload that takes a transaction and a connection string name. In that overload an empty
    ''' name selects ConfigManager.ConnectionStringName, and a Nothing transaction lets the command
    ''' run on, and close, a connection of its own. Retrieve reads rows with a plain select and
    ''' hands the reader to BuildList, and RetrieveByKey narrows Retrieve to one LedgerId.
    ''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over
    ''' x_Ledger's public properties.
    ''' </summary>
    Public Class x_LedgerDalc

#Region " Insert Method "

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger)
            ' The full overload writes the new key into this local, and the key is then discarded;
            ' callers who need the generated LedgerId must use an overload with a ByRef LedgerId
            ' parameter.
            Dim LedgerId As Integer = 0
            ' Nothing for the transaction and an empty connection string name make the full
            ' overload run on its own connection from the configured default database, closing
            ' that connection when it finishes.
            Insert(x_ledger, Nothing, String.Empty, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal connectionStringName As String)
            Dim LedgerId As Integer = 0
            ' A non-empty name makes DatabaseFactory build the Database from that named connection
            ' string instead of the configured default, so the same row can be written to a second
            ' database; the generated key is still dropped.
            Insert(x_ledger, Nothing, connectionStringName, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="LedgerId">Record identifier</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByRef LedgerId As Integer)
            ' LedgerId is passed ByRef straight through, so after a successful call the caller's
            ' variable holds the value returned by scope_identity(), replacing whatever it held
            ' before; on failure it keeps its old value.
            Insert(x_ledger, Nothing, String.Empty, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        ''' <param name="LedgerId">Record identifier</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal connectionStringName As String, ByRef LedgerId As Integer)
            ' Combines a named database with returning the new key; no transaction, so the insert
            ' commits on its own as soon as it runs.
            Insert(x_ledger, Nothing, connectionStringName, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="LedgerId">Record identifier</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction, ByRef LedgerId As Integer)
            ' The transaction is handed to ExecuteScalar, so the insert commits or rolls back
            ' together with the caller's other work on that transaction, and the connection is
            ' left open for the caller's later commands.
            Insert(x_ledger, transaction, String.Empty, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LedgerId As Integer = 0
            ' The caller's transaction and named database are used, but the generated key is
            ' dropped; the transaction must belong to a connection for that same named database.
            Insert(x_ledger, transaction, connectionStringName, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction)
            Dim LedgerId As Integer = 0
            ' Same as the transaction overload with a ByRef key, except that the new key is not
            ' returned.
            Insert(x_ledger, transaction, String.Empty, LedgerId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        ''' <param name="LedgerId">Record identifier</param>
        Public Overloads Shared Sub Insert(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LedgerId As Integer)

            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim dbSCF As Database
            ' An empty or Nothing name falls back to the name held by ConfigManager, so every
            ' overload that passes String.Empty uses the default database; the same selection is
            ' repeated in Update, Delete and Retrieve.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                dbSCF = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbSCF = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand = Nothing

            ' The column list and the values list are built separately and must stay in the same
            ' order, because the n-th column takes the n-th placeholder: [AccountId] gets
            ' @AccountId and [ConversionFactor], the 34th column, gets the 34th placeholder.
            ' Adding a column means adding it to both lists and adding a matching AddInParameter
            ' block below.
            Dim sbSQL As New StringBuilder()
            sbSQL.Append("insert into x_Ledger(")
            ' LedgerId is not listed, so the database supplies it and scope_identity() reads it
            ' back; the square brackets quote each column name as a T-SQL identifier.
            sbSQL.Append("[AccountId], [TokenNumber], [TransactionNumber], [BatchNumber], [ContraTransactionNumber], [TransactionDate], [TransactionType], [ModeOfTransactionCode], [DescriptionCode], [Remarks], [ChequeNumber], [ChequeDate], [ChequePaidTo], [AccountHeadId], [TransactionAmount], [Balance], [CashierId], [OrgElementId], [EnteredBy], [PassedBy], [BaseAccountHeadId], [SlipNumber], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Source], [InstrumentTypeId], [InstrumentId], [OtherReceivableId], [Guid], [isNullifyContra], [CurrencyCode], [ConversionFactor]")
            sbSQL.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example AccountId
            ' becomes @AccountId on SQL Server. The same call is used again when each parameter is
            ' added, so the placeholder in the text and the parameter name always match. Only this
            ' first placeholder has no leading comma.
            sbSQL.AppendFormat("{0}", dbSCF.BuildParameterName("AccountId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("TokenNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("TransactionNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("BatchNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ContraTransactionNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("TransactionDate"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("TransactionType"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ModeOfTransactionCode"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("DescriptionCode"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("Remarks"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ChequeNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ChequeDate"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ChequePaidTo"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("AccountHeadId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("TransactionAmount"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("Balance"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("CashierId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("OrgElementId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("EnteredBy"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("PassedBy"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("BaseAccountHeadId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("SlipNumber"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("CreatedBy"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("CreatedOn"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("LastModifiedBy"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("LastModifiedOn"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("Source"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("InstrumentTypeId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("InstrumentId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("OtherReceivableId"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("Guid"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("isNullifyContra"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("CurrencyCode"))
            sbSQL.AppendFormat(",{0}", dbSCF.BuildParameterName("ConversionFactor"))
            sbSQL.Append(")")


            ' Appended to the same batch so ExecuteScalar returns the identity value created by
            ' this insert in this scope, not one created by a trigger or another session; without
            ' it the batch would return no value and LedgerId would receive no key.
            sbSQL.Append(" select scope_identity()")

            ' GetSqlStringCommand creates a text command without a connection; the Database
            ' attaches one, or the transaction's one, when the command is executed below.
            dbCommand = dbSCF.GetSqlStringCommand(sbSQL.ToString())

            ' objValue is reused for every column; each block reassigns it on both branches before
            ' it is passed, so no value carries over from one parameter to the next.
            Dim objValue As Object

            ' In Insert, a property that is Nothing becomes DBNull, so the column is stored as
            ' NULL if the table allows it. Integer.MinValue gets no special handling here, unlike
            ' in Update, so it is written as an ordinary number.
            If x_ledger.AccountId IsNot Nothing Then
                objValue = x_ledger.AccountId
            Else
                objValue = System.DBNull.Value
            End If
            ' AddInParameter is given the same BuildParameterName result used in the SQL text;
            ' parameters are matched by name, so the order of these blocks need not follow the
            ' column list, but each name must be spelled exactly as in the text.
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountId"), DbType.Int32, objValue)

            ' String properties go as DbType.String; an empty string is a value, not Nothing, so
            ' it is stored as an empty string rather than NULL.
            If x_ledger.TokenNumber IsNot Nothing Then
                objValue = x_ledger.TokenNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TokenNumber"), DbType.String, objValue)

            If x_ledger.TransactionNumber IsNot Nothing Then
                objValue = x_ledger.TransactionNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionNumber"), DbType.Int32, objValue)

            If x_ledger.BatchNumber IsNot Nothing Then
                objValue = x_ledger.BatchNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BatchNumber"), DbType.Int32, objValue)

            If x_ledger.ContraTransactionNumber IsNot Nothing Then
                objValue = x_ledger.ContraTransactionNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ContraTransactionNumber"), DbType.Int32, objValue)

            ' Dates have a second test: DateTime.MinValue also becomes DBNull, so a date left at
            ' its default is stored as NULL. DbType.DateTime maps to SQL Server datetime, which
            ' starts in 1753, so MinValue could not be sent as a value. AndAlso matters: Value is
            ' read only after the Nothing check, so a Nothing date does not throw.
            If x_ledger.TransactionDate IsNot Nothing AndAlso x_ledger.TransactionDate.Value <> DateTime.MinValue Then
                objValue = x_ledger.TransactionDate
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionDate"), DbType.DateTime, objValue)

            If x_ledger.TransactionType IsNot Nothing Then
                objValue = x_ledger.TransactionType
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionType"), DbType.Int32, objValue)

            If x_ledger.ModeOfTransactionCode IsNot Nothing Then
                objValue = x_ledger.ModeOfTransactionCode
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, objValue)

            If x_ledger.DescriptionCode IsNot Nothing Then
                objValue = x_ledger.DescriptionCode
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("DescriptionCode"), DbType.Int32, objValue)

            If x_ledger.Remarks IsNot Nothing Then
                objValue = x_ledger.Remarks
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Remarks"), DbType.String, objValue)

            If x_ledger.ChequeNumber IsNot Nothing Then
                objValue = x_ledger.ChequeNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequeNumber"), DbType.String, objValue)

            ' ChequeDate follows the same rule as TransactionDate: Nothing or MinValue both become
            ' NULL.
            If x_ledger.ChequeDate IsNot Nothing AndAlso x_ledger.ChequeDate.Value <> DateTime.MinValue Then
                objValue = x_ledger.ChequeDate
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequeDate"), DbType.DateTime, objValue)

            If x_ledger.ChequePaidTo IsNot Nothing Then
                objValue = x_ledger.ChequePaidTo
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequePaidTo"), DbType.String, objValue)

            If x_ledger.AccountHeadId IsNot Nothing Then
                objValue = x_ledger.AccountHeadId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountHeadId"), DbType.Int32, objValue)

            ' Amounts go as DbType.Decimal; precision and scale are not set, so the provider takes
            ' them from the value itself, and the column's own scale decides how the stored amount
            ' is rounded.
            If x_ledger.TransactionAmount IsNot Nothing Then
                objValue = x_ledger.TransactionAmount
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionAmount"), DbType.Decimal, objValue)

            If x_ledger.Balance IsNot Nothing Then
                objValue = x_ledger.Balance
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Balance"), DbType.Decimal, objValue)

            If x_ledger.CashierId IsNot Nothing Then
                objValue = x_ledger.CashierId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CashierId"), DbType.Int32, objValue)

            If x_ledger.OrgElementId IsNot Nothing Then
                objValue = x_ledger.OrgElementId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OrgElementId"), DbType.Int32, objValue)

            If x_ledger.EnteredBy IsNot Nothing Then
                objValue = x_ledger.EnteredBy
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("EnteredBy"), DbType.Int32, objValue)

            If x_ledger.PassedBy IsNot Nothing Then
                objValue = x_ledger.PassedBy
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("PassedBy"), DbType.Int32, objValue)

            If x_ledger.BaseAccountHeadId IsNot Nothing Then
                objValue = x_ledger.BaseAccountHeadId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BaseAccountHeadId"), DbType.Int32, objValue)

            If x_ledger.SlipNumber IsNot Nothing Then
                objValue = x_ledger.SlipNumber
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("SlipNumber"), DbType.String, objValue)

            If x_ledger.CreatedBy IsNot Nothing Then
                objValue = x_ledger.CreatedBy
            Else
                objValue = System.DBNull.Value
            End If
            ' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are copied from the object
            ' as they stand; this method does not stamp the current user or time, so the caller
            ' sets them before calling Insert.
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            ' CreatedOn and LastModifiedOn use the same MinValue-to-NULL rule as the other date
            ' columns.
            If x_ledger.CreatedOn IsNot Nothing AndAlso x_ledger.CreatedOn.Value <> DateTime.MinValue Then
                objValue = x_ledger.CreatedOn
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If x_ledger.LastModifiedBy IsNot Nothing Then
                objValue = x_ledger.LastModifiedBy
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            If x_ledger.LastModifiedOn IsNot Nothing AndAlso x_ledger.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = x_ledger.LastModifiedOn
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            If x_ledger.Source IsNot Nothing Then
                objValue = x_ledger.Source
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Source"), DbType.Int32, objValue)

            If x_ledger.InstrumentTypeId IsNot Nothing Then
                objValue = x_ledger.InstrumentTypeId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentTypeId"), DbType.Int32, objValue)

            If x_ledger.InstrumentId IsNot Nothing Then
                objValue = x_ledger.InstrumentId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentId"), DbType.Int32, objValue)

            If x_ledger.OtherReceivableId IsNot Nothing Then
                objValue = x_ledger.OtherReceivableId
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OtherReceivableId"), DbType.Int32, objValue)

            ' The property is named GUID while the column and parameter are named Guid; the value
            ' is sent as DbType.Guid, which maps to SQL Server's uniqueidentifier.
            If x_ledger.GUID IsNot Nothing Then
                objValue = x_ledger.GUID
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Guid"), DbType.Guid, objValue)

            If x_ledger.isNullifyContra IsNot Nothing Then
                objValue = x_ledger.isNullifyContra
            Else
                objValue = System.DBNull.Value
            End If
            ' DbType.Boolean maps to SQL Server bit; Nothing gives NULL, while True and False are
            ' written as 1 and 0.
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("isNullifyContra"), DbType.Boolean, objValue)

            If x_ledger.CurrencyCode IsNot Nothing Then
                objValue = x_ledger.CurrencyCode
            Else
                objValue = System.DBNull.Value
            End If
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CurrencyCode"), DbType.String, objValue)

            If x_ledger.ConversionFactor IsNot Nothing Then
                objValue = x_ledger.ConversionFactor
            Else
                objValue = System.DBNull.Value
            End If
            ' ConversionFactor is the last of the 34 parameters, matching the last placeholder in
            ' the values list; a new column added after it needs its own placeholder and parameter
            ' as well.
            dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ConversionFactor"), DbType.Decimal, objValue)


            ' With no transaction the Database opens a connection for this single call; with one,
            ' the command is enlisted on the transaction's connection, so the new row is committed
            ' only when the caller commits. ExecuteScalar returns an Object, a decimal from
            ' scope_identity(), which VB converts to Integer when it is assigned to LedgerId.
            Try
                If (transaction Is Nothing) Then
                    ' If execution throws, the exception reaches the caller and LedgerId is left
                    ' unchanged, because the assignment never happens.
                    LedgerId = dbSCF.ExecuteScalar(dbCommand)
                Else
                    LedgerId = dbSCF.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' You can handle any exception here.
                Throw ex
            Finally
                ' Closing is skipped when a transaction was given, because the connection belongs
                ' to that transaction and later commands in it still need it open. The nested
                ' checks allow for a command that never had a connection attached or whose
                ' connection is already closed.
                If (transaction Is Nothing) Then
                    If (dbCommand.Connection IsNot Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub


#End Region

#Region " Update Methods "


        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger) As Integer
            ' Nothing criteria makes the full overload target the single row whose LedgerId equals
            ' x_ledger.LedgerId; the result is the number of rows changed.
            Dim retValue As Integer = Update(x_ledger, Nothing, Nothing, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction) As Integer
            ' Runs the key-based update inside the caller's transaction on the default database,
            ' leaving the connection open.
            Dim retValue As Integer = Update(x_ledger, Nothing, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based update on a named database inside the caller's transaction; the
            ' transaction must belong to that database's connection.
            Dim retValue As Integer = Update(x_ledger, Nothing, transaction, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="criteria">Criteria for update</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal criteria As String) As Integer
            ' With criteria, LedgerId on the object is ignored and every row matching the criteria
            ' receives the same non-Nothing property values.
            Dim retValue As Integer = Update(x_ledger, criteria, Nothing, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="criteria">Criteria for update</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based update against a named database, outside any transaction.
            Dim retValue As Integer = Update(x_ledger, criteria, Nothing, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="criteria">Criteria for update</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction, on the default database.
            Dim retValue As Integer = Update(x_ledger, criteria, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Updates a record in the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="criteria">Criteria for update</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Update(ByVal x_ledger As x_Ledger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Holds the rows-affected count from ExecuteNonQuery; it stays at its default of 0 on
            ' the early return below.
            Dim retValue As Integer

            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim dbSCF As Database
            ' Same database selection as Insert: an empty name means the configured default.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                dbSCF = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbSCF = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand = Nothing

            ' Only the SET list is built first; the WHERE clause and the "update x_Ledger set "
            ' prefix are added afterwards, once it is known whether any column is to be set at
            ' all.
            Dim sbSQL As New StringBuilder()

            ' Update is partial: a property that is Nothing is left out of the SET list, so its
            ' column keeps the stored value. Each block adds ", " only if the builder already
            ' holds text; with only AccountId and Remarks set, the list becomes "AccountId =
            ' @AccountId, Remarks = @Remarks".
            If x_ledger.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("AccountId = {0}", dbSCF.BuildParameterName("AccountId"))
            End If
            If x_ledger.TokenNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("TokenNumber = {0}", dbSCF.BuildParameterName("TokenNumber"))
            End If
            If x_ledger.TransactionNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("TransactionNumber = {0}", dbSCF.BuildParameterName("TransactionNumber"))
            End If
            If x_ledger.BatchNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("BatchNumber = {0}", dbSCF.BuildParameterName("BatchNumber"))
            End If
            If x_ledger.ContraTransactionNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ContraTransactionNumber = {0}", dbSCF.BuildParameterName("ContraTransactionNumber"))
            End If
            ' Unlike Insert, a date equal to Date.MinValue is still included here; the parameter
            ' block below then binds DBNull for it, which is how a caller clears a date column.
            If x_ledger.TransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("TransactionDate = {0}", dbSCF.BuildParameterName("TransactionDate"))
            End If
            If x_ledger.TransactionType IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("TransactionType = {0}", dbSCF.BuildParameterName("TransactionType"))
            End If
            If x_ledger.ModeOfTransactionCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ModeOfTransactionCode = {0}", dbSCF.BuildParameterName("ModeOfTransactionCode"))
            End If
            If x_ledger.DescriptionCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("DescriptionCode = {0}", dbSCF.BuildParameterName("DescriptionCode"))
            End If
            If x_ledger.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("Remarks = {0}", dbSCF.BuildParameterName("Remarks"))
            End If
            If x_ledger.ChequeNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ChequeNumber = {0}", dbSCF.BuildParameterName("ChequeNumber"))
            End If
            If x_ledger.ChequeDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ChequeDate = {0}", dbSCF.BuildParameterName("ChequeDate"))
            End If
            If x_ledger.ChequePaidTo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ChequePaidTo = {0}", dbSCF.BuildParameterName("ChequePaidTo"))
            End If
            If x_ledger.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("AccountHeadId = {0}", dbSCF.BuildParameterName("AccountHeadId"))
            End If
            If x_ledger.TransactionAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("TransactionAmount = {0}", dbSCF.BuildParameterName("TransactionAmount"))
            End If
            If x_ledger.Balance IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("Balance = {0}", dbSCF.BuildParameterName("Balance"))
            End If
            If x_ledger.CashierId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("CashierId = {0}", dbSCF.BuildParameterName("CashierId"))
            End If
            If x_ledger.OrgElementId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("OrgElementId = {0}", dbSCF.BuildParameterName("OrgElementId"))
            End If
            If x_ledger.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("EnteredBy = {0}", dbSCF.BuildParameterName("EnteredBy"))
            End If
            If x_ledger.PassedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("PassedBy = {0}", dbSCF.BuildParameterName("PassedBy"))
            End If
            If x_ledger.BaseAccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("BaseAccountHeadId = {0}", dbSCF.BuildParameterName("BaseAccountHeadId"))
            End If
            If x_ledger.SlipNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("SlipNumber = {0}", dbSCF.BuildParameterName("SlipNumber"))
            End If
            If x_ledger.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("CreatedBy = {0}", dbSCF.BuildParameterName("CreatedBy"))
            End If
            If x_ledger.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("CreatedOn = {0}", dbSCF.BuildParameterName("CreatedOn"))
            End If
            If x_ledger.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("LastModifiedBy = {0}", dbSCF.BuildParameterName("LastModifiedBy"))
            End If
            If x_ledger.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("LastModifiedOn = {0}", dbSCF.BuildParameterName("LastModifiedOn"))
            End If
            If x_ledger.Source IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("Source = {0}", dbSCF.BuildParameterName("Source"))
            End If
            If x_ledger.InstrumentTypeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("InstrumentTypeId = {0}", dbSCF.BuildParameterName("InstrumentTypeId"))
            End If
            If x_ledger.InstrumentId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("InstrumentId = {0}", dbSCF.BuildParameterName("InstrumentId"))
            End If
            If x_ledger.OtherReceivableId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("OtherReceivableId = {0}", dbSCF.BuildParameterName("OtherReceivableId"))
            End If
            If x_ledger.GUID IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("Guid = {0}", dbSCF.BuildParameterName("Guid"))
            End If
            If x_ledger.isNullifyContra IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("isNullifyContra = {0}", dbSCF.BuildParameterName("isNullifyContra"))
            End If
            If x_ledger.CurrencyCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("CurrencyCode = {0}", dbSCF.BuildParameterName("CurrencyCode"))
            End If
            If x_ledger.ConversionFactor IsNot Nothing Then
                If Not String.IsNullOrEmpty(sbSQL.ToString()) Then
                    sbSQL.Append(", ")
                End If
                sbSQL.AppendFormat("ConversionFactor = {0}", dbSCF.BuildParameterName("ConversionFactor"))
            End If

            ' No property set means no SET clause, so the method returns 0 without building a
            ' command or touching the database. LedgerId alone does not count, because it is used
            ' only in the WHERE clause.
            If sbSQL.Length = 0 Then
                Return 0
            End If

            ' Empty criteria limit the update to the row whose LedgerId matches the object.
            ' Otherwise the criteria text follows "where" verbatim and may match any number of
            ' rows; it must be valid SQL for this table and carry its own literal values, since no
            ' parameter is added for it.
            If String.IsNullOrEmpty(criteria) Then
                sbSQL.AppendFormat("  where  LedgerId = {0}", dbSCF.BuildParameterName("LedgerId"))
            Else
                sbSQL.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted at position 0 last, giving for example "update x_Ledger set
            ' AccountId = @AccountId, Remarks = @Remarks  where  LedgerId = @LedgerId".
            sbSQL.Insert(0, "update x_Ledger set ")

            ' The command text is final before any parameter is added; each placeholder in it must
            ' receive exactly one parameter below.
            dbCommand = dbSCF.GetSqlStringCommand(sbSQL.ToString())

            ' The parameter blocks repeat the IsNot Nothing tests used for the SET list, so the
            ' two sets of tests must be changed together. Because Nothing means "leave unchanged",
            ' Integer.MinValue serves as the request to store NULL: AccountId = Integer.MinValue
            ' produces "AccountId = @AccountId" with @AccountId bound to DBNull.
            If x_ledger.AccountId IsNot Nothing Then
                If x_ledger.AccountId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountId"), DbType.Int32, x_ledger.AccountId)
                End If
            End If
            ' String properties have no NULL marker: Nothing leaves the column as it is, and any
            ' other string, including an empty one, is written as given, so Update alone cannot
            ' set a text column to NULL.
            If x_ledger.TokenNumber IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TokenNumber"), DbType.String, x_ledger.TokenNumber)
            End If
            If x_ledger.TransactionNumber IsNot Nothing Then
                If x_ledger.TransactionNumber = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionNumber"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionNumber"), DbType.Int32, x_ledger.TransactionNumber)
                End If
            End If
            If x_ledger.BatchNumber IsNot Nothing Then
                If x_ledger.BatchNumber = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BatchNumber"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BatchNumber"), DbType.Int32, x_ledger.BatchNumber)
                End If
            End If
            If x_ledger.ContraTransactionNumber IsNot Nothing Then
                If x_ledger.ContraTransactionNumber = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ContraTransactionNumber"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ContraTransactionNumber"), DbType.Int32, x_ledger.ContraTransactionNumber)
                End If
            End If
            ' Date.MinValue is the marker for storing NULL in a date column; any other date is
            ' written as given.
            If x_ledger.TransactionDate IsNot Nothing Then
                If x_ledger.TransactionDate = Date.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionDate"), DbType.DateTime, x_ledger.TransactionDate)
                End If
            End If
            If x_ledger.TransactionType IsNot Nothing Then
                If x_ledger.TransactionType = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionType"), DbType.Int32, x_ledger.TransactionType)
                End If
            End If
            If x_ledger.ModeOfTransactionCode IsNot Nothing Then
                If x_ledger.ModeOfTransactionCode = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_ledger.ModeOfTransactionCode)
                End If
            End If
            If x_ledger.DescriptionCode IsNot Nothing Then
                If x_ledger.DescriptionCode = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("DescriptionCode"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("DescriptionCode"), DbType.Int32, x_ledger.DescriptionCode)
                End If
            End If
            If x_ledger.Remarks IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Remarks"), DbType.String, x_ledger.Remarks)
            End If
            If x_ledger.ChequeNumber IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequeNumber"), DbType.String, x_ledger.ChequeNumber)
            End If
            If x_ledger.ChequeDate IsNot Nothing Then
                If x_ledger.ChequeDate = Date.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequeDate"), DbType.DateTime, x_ledger.ChequeDate)
                End If
            End If
            If x_ledger.ChequePaidTo IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ChequePaidTo"), DbType.String, x_ledger.ChequePaidTo)
            End If
            If x_ledger.AccountHeadId IsNot Nothing Then
                If x_ledger.AccountHeadId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("AccountHeadId"), DbType.Int32, x_ledger.AccountHeadId)
                End If
            End If
            ' Decimal.MinValue is the NULL marker for the decimal columns TransactionAmount,
            ' Balance and ConversionFactor.
            If x_ledger.TransactionAmount IsNot Nothing Then
                If x_ledger.TransactionAmount = Decimal.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("TransactionAmount"), DbType.Decimal, x_ledger.TransactionAmount)
                End If
            End If
            If x_ledger.Balance IsNot Nothing Then
                If x_ledger.Balance = Decimal.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Balance"), DbType.Decimal, x_ledger.Balance)
                End If
            End If
            If x_ledger.CashierId IsNot Nothing Then
                If x_ledger.CashierId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CashierId"), DbType.Int32, x_ledger.CashierId)
                End If
            End If
            If x_ledger.OrgElementId IsNot Nothing Then
                If x_ledger.OrgElementId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OrgElementId"), DbType.Int32, x_ledger.OrgElementId)
                End If
            End If
            If x_ledger.EnteredBy IsNot Nothing Then
                If x_ledger.EnteredBy = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("EnteredBy"), DbType.Int32, x_ledger.EnteredBy)
                End If
            End If
            If x_ledger.PassedBy IsNot Nothing Then
                If x_ledger.PassedBy = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("PassedBy"), DbType.Int32, x_ledger.PassedBy)
                End If
            End If
            If x_ledger.BaseAccountHeadId IsNot Nothing Then
                If x_ledger.BaseAccountHeadId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BaseAccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("BaseAccountHeadId"), DbType.Int32, x_ledger.BaseAccountHeadId)
                End If
            End If
            If x_ledger.SlipNumber IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("SlipNumber"), DbType.String, x_ledger.SlipNumber)
            End If
            If x_ledger.CreatedBy IsNot Nothing Then
                If x_ledger.CreatedBy = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedBy"), DbType.Int32, x_ledger.CreatedBy)
                End If
            End If
            If x_ledger.CreatedOn IsNot Nothing Then
                If x_ledger.CreatedOn = Date.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CreatedOn"), DbType.DateTime, x_ledger.CreatedOn)
                End If
            End If
            If x_ledger.LastModifiedBy IsNot Nothing Then
                If x_ledger.LastModifiedBy = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ledger.LastModifiedBy)
                End If
            End If
            If x_ledger.LastModifiedOn IsNot Nothing Then
                If x_ledger.LastModifiedOn = Date.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ledger.LastModifiedOn)
                End If
            End If
            If x_ledger.Source IsNot Nothing Then
                If x_ledger.Source = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Source"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Source"), DbType.Int32, x_ledger.Source)
                End If
            End If
            If x_ledger.InstrumentTypeId IsNot Nothing Then
                If x_ledger.InstrumentTypeId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_ledger.InstrumentTypeId)
                End If
            End If
            If x_ledger.InstrumentId IsNot Nothing Then
                If x_ledger.InstrumentId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("InstrumentId"), DbType.Int32, x_ledger.InstrumentId)
                End If
            End If
            If x_ledger.OtherReceivableId IsNot Nothing Then
                If x_ledger.OtherReceivableId = Integer.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OtherReceivableId"), DbType.Int32, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("OtherReceivableId"), DbType.Int32, x_ledger.OtherReceivableId)
                End If
            End If
            If x_ledger.GUID IsNot Nothing Then
                If x_ledger.GUID = Guid.Empty Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Guid"), DbType.Guid, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("Guid"), DbType.Guid, x_ledger.GUID)
                End If
            End If
            ' isNullifyContra has no NULL marker: True or False is written, and Nothing leaves the
            ' column unchanged.
            If x_ledger.isNullifyContra IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("isNullifyContra"), DbType.Boolean, x_ledger.isNullifyContra)
            End If
            If x_ledger.CurrencyCode IsNot Nothing Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("CurrencyCode"), DbType.String, x_ledger.CurrencyCode)
            End If
            If x_ledger.ConversionFactor IsNot Nothing Then
                If x_ledger.ConversionFactor = Decimal.MinValue Then
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ConversionFactor"), DbType.Decimal, DBNull.Value)
                Else
                    dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("ConversionFactor"), DbType.Decimal, x_ledger.ConversionFactor)
                End If
            End If

            ' Added only when criteria is empty, matching the WHERE clause built earlier. LedgerId
            ' is a WHERE value and never part of the SET list, so this method does not change a
            ' row's key.
            If String.IsNullOrEmpty(criteria) Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LedgerId"), DbType.Int32, x_ledger.LedgerId)
            End If

            ' ExecuteNonQuery's count of changed rows becomes the result: typically 1 when the
            ' LedgerId matched a row, 0 when it matched none, or any number for a criteria-based
            ' update.
            Try
                If (transaction Is Nothing) Then
                    retValue = dbSCF.ExecuteNonQuery(dbCommand)
                Else
                    retValue = dbSCF.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' You can handle any exception here.
                Throw ex
            Finally
                ' As in Insert, only a connection opened for this call is closed here; a
                ' transaction's connection is left to the caller.
                If (transaction Is Nothing) Then
                    If (dbCommand.Connection IsNot Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return retValue

        End Function


#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        Public Overloads Shared Function Delete(ByVal x_ledger As x_Ledger) As Integer
            ' Delete by key: x_ledger must not be Nothing, because its LedgerId is read to fill
            ' the WHERE parameter.
            Dim retValue As Integer = Delete(x_ledger, Nothing, Nothing, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        Public Overloads Shared Function Delete(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction; the row disappears for other
            ' sessions only when the caller commits.
            Dim retValue As Integer = Delete(x_ledger, Nothing, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Delete(ByVal x_ledger As x_Ledger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based delete on a named database inside the caller's transaction.
            Dim retValue As Integer = Delete(x_ledger, Nothing, transaction, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="criteria">Criteria for delete</param>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' Nothing is passed for the object, so the criteria must be non-empty: with empty
            ' criteria the full overload would read LedgerId from Nothing and throw a
            ' NullReferenceException.
            Dim retValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="criteria">Criteria for delete</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based delete against a named database, with the same requirement that the
            ' criteria are not empty.
            Dim retValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="criteria">Criteria for delete</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction.
            Dim retValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return retValue
        End Function

        ''' <summary>
        ''' Deletes a record from the x_Ledger table.
        ''' </summary>
        ''' <param name="x_ledger">x_Ledger object</param>
        ''' <param name="criteria">Criteria for delete</param>
        ''' <param name="transaction">Database transaction (The command object will have the transaction object set)</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function Delete(ByVal x_ledger As x_Ledger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Holds the deleted-row count returned to the caller.
            Dim retValue As Integer

            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim dbSCF As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                dbSCF = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbSCF = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand = Nothing

            Dim sbSQL As New StringBuilder()

            ' AppendFormat with no placeholders simply appends the text.
            sbSQL.AppendFormat("delete from x_Ledger")
            ' Empty criteria delete one row by key; otherwise every row matching the criteria text
            ' is removed, so criteria such as "1=1" would remove every row of the table.
            If String.IsNullOrEmpty(criteria) Then
                sbSQL.AppendFormat(" where LedgerId =  {0}", dbSCF.BuildParameterName("LedgerId"))
            Else
                sbSQL.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = dbSCF.GetSqlStringCommand(sbSQL.ToString())

            ' Mirrors the test that built the WHERE clause, so @LedgerId exists exactly when the
            ' SQL refers to it.
            If String.IsNullOrEmpty(criteria) Then
                dbSCF.AddInParameter(dbCommand, dbSCF.BuildParameterName("LedgerId"), DbType.Int32, x_ledger.LedgerId)
            End If


            ' The result is the number of deleted rows; 0 means nothing matched, and that is
            ' returned as a count, not raised as an error.
            Try
                If (transaction Is Nothing) Then
                    retValue = dbSCF.ExecuteNonQuery(dbCommand)
                Else
                    retValue = dbSCF.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                ' You can handle any exception here.
                Throw ex
            Finally
                ' Only a connection opened for this call is closed; inside a caller's transaction
                ' the connection stays open.
                If (transaction Is Nothing) Then
                    If (dbCommand.Connection IsNot Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return retValue

        End Function



#End Region

#Region " Retrieve Collection Methods "

        ''' <summary>
        ''' Retrieves a collection of x_Ledger objects.
        ''' </summary>
        ''' <param name="criteria">Criteria for retrieve</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        ''' <remarks>To retrieve all records,set criteria to String.Empty</remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_Ledger)
            ' select * reads every column; BuildList then looks columns up by name, so column
            ' order in the table does not matter, but every name BuildList asks for must be
            ' present.
            Dim sqlCommand As String = "select * from x_Ledger"
            ' The criteria are joined after " where " as raw SQL text; empty or Nothing criteria
            ' return every row. No ORDER BY is added, so the list order is whatever the database
            ' returns.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If

            ' Create the database object, using the default database service. The
            ' default database service is determined through configuration.
            Dim dbSCF As Database
            ' Same database selection as the write methods; Retrieve has no transaction overload
            ' and always reads through its own connection.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                dbSCF = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbSCF = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared outside Try so Finally can reach it; it stays Nothing if ExecuteReader
            ' throws, which the Finally test allows for.
            Dim dataReader As System.Data.IDataReader = Nothing

            Try
                ' This ExecuteReader overload opens its own connection and ties it to the reader,
                ' so the connection stays open until the reader is closed in the Finally block.
                dataReader = dbSCF.ExecuteReader(CommandType.Text, sqlCommand)

                ' The whole list is built before Return completes, and only then does Finally
                ' close the reader, so every row is read while the connection is still open.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' Closing the reader here releases its connection on both success and failure; the
                ' IsClosed test avoids closing it twice.
                If (dataReader IsNot Nothing) Then
                    If (dataReader.IsClosed = False) Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' Retrieves a collection of x_Ledger objects.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of x_Ledger)
            ' Empty criteria and an empty name give every row from the default database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a collection of x_Ledger objects.
        ''' </summary>
        ''' <param name="criteria">Criteria for retrieve</param>
        ''' <remarks>To retrieve all records,set criteria to String.Empty</remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_Ledger)
            ' Uses the default database; empty criteria return the whole table.
            Return Retrieve(criteria, String.Empty)
        End Function


#End Region

#Region " Retrieve ByKey Methods "

        ''' <summary>
        ''' Retrieves a single x_Ledger object.
        ''' </summary>
        ''' <param name="ledgerid">Record identifier</param>
        ''' <param name="connectionStringName">Database connection string name</param>
        Public Overloads Shared Function RetrieveByKey(ByVal ledgerid As Integer, ByVal connectionStringName As String) As x_Ledger
            ' The integer key is formatted straight into the criteria, so ledgerid 42 runs "select
            ' * from x_Ledger where LedgerId = 42"; going through Retrieve means a fresh
            ' connection and no transaction.
            Dim list As List(Of x_Ledger) = Retrieve(String.Format("LedgerId = {0}", ledgerid), connectionStringName)
            ' No matching row gives Nothing rather than an exception; if several rows matched,
            ' only the first one returned is used.
            If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves a single x_Ledger object.
        ''' </summary>
        ''' <param name="ledgerid">Record identifier</param>
        Public Overloads Shared Function RetrieveByKey(ByVal ledgerid As Integer) As x_Ledger
            ' Looks the key up in the default database.
            Return RetrieveByKey(ledgerid, String.Empty)
        End Function


#End Region

#Region " Builder "

        ''' <summary>
        ''' Reads the reader forward to its end and creates one x_Ledger per row; the caller owns
        ''' the reader and closes it. An empty result gives an empty list, never Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As System.Data.IDataReader) As List(Of x_Ledger)
            Dim x_ledgerList As New List(Of x_Ledger)
            Dim x_ledger As x_Ledger
            While dataReader.Read()
                x_ledger = New x_Ledger()
                ' Each column is checked with Convert.IsDBNull first: a NULL leaves the property
                ' at the value a new x_Ledger starts with, while any other value is cast to the
                ' property's type, so the column types must match, for example int for the Integer
                ' properties.
                If Not Convert.IsDBNull(dataReader("LedgerId")) Then x_ledger.LedgerId = CType(dataReader("LedgerId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("AccountId")) Then x_ledger.AccountId = CType(dataReader("AccountId"), System.Nullable(Of Integer))
                ' Text columns are read with CStr; NULL text columns are skipped by the test, so
                ' the property keeps its initial value.
                If Not Convert.IsDBNull(dataReader("TokenNumber")) Then x_ledger.TokenNumber = CStr(dataReader("TokenNumber"))
                If Not Convert.IsDBNull(dataReader("TransactionNumber")) Then x_ledger.TransactionNumber = CType(dataReader("TransactionNumber"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("BatchNumber")) Then x_ledger.BatchNumber = CType(dataReader("BatchNumber"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("ContraTransactionNumber")) Then x_ledger.ContraTransactionNumber = CType(dataReader("ContraTransactionNumber"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("TransactionDate")) Then x_ledger.TransactionDate = CType(dataReader("TransactionDate"), System.Nullable(Of Date))
                If Not Convert.IsDBNull(dataReader("TransactionType")) Then x_ledger.TransactionType = CType(dataReader("TransactionType"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("ModeOfTransactionCode")) Then x_ledger.ModeOfTransactionCode = CType(dataReader("ModeOfTransactionCode"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("DescriptionCode")) Then x_ledger.DescriptionCode = CType(dataReader("DescriptionCode"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("Remarks")) Then x_ledger.Remarks = CStr(dataReader("Remarks"))
                If Not Convert.IsDBNull(dataReader("ChequeNumber")) Then x_ledger.ChequeNumber = CStr(dataReader("ChequeNumber"))
                If Not Convert.IsDBNull(dataReader("ChequeDate")) Then x_ledger.ChequeDate = CType(dataReader("ChequeDate"), System.Nullable(Of Date))
                If Not Convert.IsDBNull(dataReader("ChequePaidTo")) Then x_ledger.ChequePaidTo = CStr(dataReader("ChequePaidTo"))
                If Not Convert.IsDBNull(dataReader("AccountHeadId")) Then x_ledger.AccountHeadId = CType(dataReader("AccountHeadId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("TransactionAmount")) Then x_ledger.TransactionAmount = CType(dataReader("TransactionAmount"), System.Nullable(Of Decimal))
                If Not Convert.IsDBNull(dataReader("Balance")) Then x_ledger.Balance = CType(dataReader("Balance"), System.Nullable(Of Decimal))
                If Not Convert.IsDBNull(dataReader("CashierId")) Then x_ledger.CashierId = CType(dataReader("CashierId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("OrgElementId")) Then x_ledger.OrgElementId = CType(dataReader("OrgElementId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("EnteredBy")) Then x_ledger.EnteredBy = CType(dataReader("EnteredBy"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("PassedBy")) Then x_ledger.PassedBy = CType(dataReader("PassedBy"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("BaseAccountHeadId")) Then x_ledger.BaseAccountHeadId = CType(dataReader("BaseAccountHeadId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("SlipNumber")) Then x_ledger.SlipNumber = CStr(dataReader("SlipNumber"))
                If Not Convert.IsDBNull(dataReader("CreatedBy")) Then x_ledger.CreatedBy = CType(dataReader("CreatedBy"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("CreatedOn")) Then x_ledger.CreatedOn = CType(dataReader("CreatedOn"), System.Nullable(Of Date))
                If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then x_ledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then x_ledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.Nullable(Of Date))
                If Not Convert.IsDBNull(dataReader("Source")) Then x_ledger.Source = CType(dataReader("Source"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("InstrumentTypeId")) Then x_ledger.InstrumentTypeId = CType(dataReader("InstrumentTypeId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("InstrumentId")) Then x_ledger.InstrumentId = CType(dataReader("InstrumentId"), System.Nullable(Of Integer))
                If Not Convert.IsDBNull(dataReader("OtherReceivableId")) Then x_ledger.OtherReceivableId = CType(dataReader("OtherReceivableId"), System.Nullable(Of Integer))
                ' The column value is cast to Guid first and then wrapped in Nullable(Of Guid) for
                ' the GUID property.
                If Not Convert.IsDBNull(dataReader("Guid")) Then x_ledger.GUID = CType(CType(dataReader("Guid"), System.Guid), System.Nullable(Of Guid))
                If Not Convert.IsDBNull(dataReader("isNullifyContra")) Then x_ledger.isNullifyContra = CType(dataReader("isNullifyContra"), System.Nullable(Of Boolean))
                If Not Convert.IsDBNull(dataReader("CurrencyCode")) Then x_ledger.CurrencyCode = CStr(dataReader("CurrencyCode"))
                If Not Convert.IsDBNull(dataReader("ConversionFactor")) Then x_ledger.ConversionFactor = CType(dataReader("ConversionFactor"), System.Nullable(Of Decimal))
                ' The object is added only after all 35 columns are copied, so each list entry
                ' reflects one complete row.
                x_ledgerList.Add(x_ledger)
            End While

            Return x_ledgerList

        End Function


        ''' <summary>
        ''' Converts the DataTable to a generic list of type x_Ledger.
        ''' </summary>
        ''' <param name="dt">DataTable to convert</param>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_Ledger)
            Dim row As DataRow
            Dim x_ledger As x_Ledger
            Dim x_ledgerList As List(Of x_Ledger)
            Dim retValue As Object
            Dim propert As PropertyInfo
            Dim props() As PropertyInfo

            ' An empty table returns Nothing, not an empty list, so callers must test for Nothing;
            ' BuildList instead returns an empty list for no rows.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            x_ledgerList = New List(Of x_Ledger)()
            ' This first instance is used only to get the property list; each row below gets its
            ' own new object.
            x_ledger = New x_Ledger()

            ' GetProperties returns x_Ledger's public properties, and each is filled from the
            ' DataTable column with the same name. The table must therefore have a column for
            ' every public property, as a table made by ToDataTable does; a missing column makes
            ' the row indexer throw.
            props = x_ledger.GetType().GetProperties()

            For Each row In dt.Rows
                x_ledger = New x_Ledger()
                For Each propert In props
                    ' Values are assigned without conversion, so each column's data type must be
                    ' assignable to its property, e.g. an Int32 column to a Nullable(Of Integer)
                    ' property.
                    retValue = row(propert.Name)
                    ' DBNull becomes Nothing, which leaves a Nullable or reference property empty.
                    If retValue Is DBNull.Value Then
                        propert.SetValue(x_ledger, Nothing, Nothing)
                    Else
                        propert.SetValue(x_ledger, retValue, Nothing)
                    End If
                Next
                x_ledgerList.Add(x_ledger)
            Next

            x_ledger = Nothing
            props = Nothing

            Return x_ledgerList
        End Function

        ''' <summary>
        ''' Converts the generic list to a type x_Ledger to a DataTable.
        ''' </summary>
        ''' <param name="x_ledgerList">generic list to convert</param>
        Public Overloads Shared Function ToDataTable(ByVal x_ledgerList As List(Of x_Ledger)) As DataTable
            Dim propert As PropertyInfo
            Dim x_ledger As x_Ledger
            Dim counter As Integer
            Dim row As DataRow
            Dim dt As DataTable
            Dim props() As PropertyInfo

            ' An empty list returns Nothing instead of an empty table, matching ToListOfObjects.
            If x_ledgerList.Count = 0 Then
                Return Nothing
            End If

            ' The columns come from the runtime type of the first element, which is read before
            ' any loop, so the list must not start with Nothing.
            props = x_ledgerList(0).GetType().GetProperties()
            dt = New DataTable()
            counter = 0


            While counter < props.Length
                propert = props(counter)
                ' DataColumn does not accept Nullable(Of T) as a column type, so for a generic
                ' property type the type argument is taken from the type's name. For Nullable(Of
                ' Integer), ToString() gives "System.Nullable`1[System.Int32]"; Substring from "["
                ' gives "[System.Int32]", and removing the brackets leaves "System.Int32".
                ' Type.GetType, with throwOnError False and ignoreCase True, then resolves that
                ' name to Integer.
                If propert.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propert.Name, Type.GetType(propert.PropertyType.ToString().Substring(propert.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used as the column type unchanged.
                    dt.Columns.Add(New DataColumn(propert.Name, propert.PropertyType))
                End If
                counter += 1
            End While

            counter = 0

            While counter < x_ledgerList.Count
                x_ledger = x_ledgerList(counter)
                ' NewRow gives a row with the table's columns but does not add it; Rows.Add below
                ' does, so each element becomes exactly one row, in list order.
                row = dt.NewRow()
                For Each propert In props
                    ' Nothing, including an empty Nullable, is stored as DBNull; any other value
                    ' goes into the column typed above, so a LedgerId of 42 lands in the Int32
                    ' column. For non-Nothing values the getter is called twice.
                    If propert.GetValue(x_ledger, Nothing) Is Nothing Then
                        row(propert.Name) = DBNull.Value
                    Else
                        row(propert.Name) = propert.GetValue(x_ledger, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                counter += 1
            End While

            row = Nothing
            props = Nothing

            Return dt
        End Function

#End Region


    End Class

End Namespace
