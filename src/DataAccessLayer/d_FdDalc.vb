Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    '''  The DAL class for d_Fd
    ''' </summary>
    Public Class d_FdDalc

#Region "Insert Overloads Method"

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd)
            ' Delegates to the full overload with no transaction and an empty connection name, so
            ' the default connection is used. The literal Nothing passed for the ByRef identity
            ' argument goes through a temporary, so the new FdId is thrown away; use an overload
            ' that takes FdId to get it back.
            Insert(d_fd, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="connectionStringName">Connectionstring name to be used to connect to database.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal connectionStringName As String)
            ' Uses the named connection string instead of the default, with no transaction. The
            ' new identity is written into a temporary and discarded, as in the single-argument
            ' overload.
            Insert(d_fd, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="FdId">New identity value, if the insert is successful.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByRef FdId As Integer)
            ' The caller's FdId variable is passed ByRef through to the full overload, so after a
            ' successful insert it holds the identity value that the database generated for the
            ' new row.
            Insert(d_fd, Nothing, String.Empty, FdId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="FdId">New identity value, if the insert is successful.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal connectionStringName As String, ByRef FdId As Integer)
            ' Combines a named connection with returning the identity. Because there is no
            ' transaction, the full overload runs the command on its own connection and closes
            ' that connection in its Finally block.
            Insert(d_fd, Nothing, connectionStringName, FdId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="FdId">New identity value, if the insert is successful.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction, ByRef FdId As Integer)
            ' Runs the insert inside the caller's transaction and returns the identity through
            ' FdId. The connection is left open because it belongs to the transaction, and the
            ' caller still has to commit or roll back.
            Insert(d_fd, transaction, String.Empty, FdId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Runs inside the caller's transaction against the given connection name; the identity
            ' is written to a temporary and discarded.
            Insert(d_fd, transaction, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction)
            ' Runs inside the caller's transaction on the default connection name; the identity is
            ' discarded.
            Insert(d_fd, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserts a record into the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to insert.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        ''' <param name="FdId">New identity value, if the insert is successful.</param>
        Public Shared Sub Insert(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef FdId As Integer)
            'Create an instance of Database Class
            Dim db As Database = Nothing
            ' Connection selection used by every data method in this class: a Nothing or empty
            ' name falls back to the default name that ConfigManager supplies, and any other value
            ' is looked up by DatabaseFactory as a configured connection string name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Declared before the Try so that the Finally block can reach the command's connection
            ' to close it.
            Dim dbCommand As DbCommand = Nothing

            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' The statement is built as text with one named placeholder per column. No value is
            ' ever put into this text; every value travels in a parameter added further down.
            sqlCommand.Append("insert into d_Fd(")
            ' Lists all 25 writable columns. FdId is left out because the database generates it,
            ' and it is read back through scope_identity at the end of the batch.
            sqlCommand.Append("[AccountId], [DepositSchemeId], [DepositUnit], [DepositPeriod], [DepositDate], [MaturityDate], [DepositAmount], [MaturityAmount], [InterestRate], [LienNotation], [CertificateNumber], [TDSAmount], [MaturityIntimation], [TransferAccountId], [TransferFreequencyCode], [ExtraInterestRate], [CreatedBy], [CreatedOn], [LastModifiedby], [LastModifiedOn], [BankAccountNumber], [CalculationMethod], [GraceDate], [PaymentFrequency], [TempReceiptNumber]")
            ' Opens the values list. From here on, the placeholders must follow the column list
            ' above one for one and in the same order, or values would land in the wrong columns.
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example "@AccountId" on
            ' SQL Server. The first placeholder has no leading comma and each later one is
            ' prefixed with ",", so the list stays well formed.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositSchemeId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositUnit"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositPeriod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MaturityDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DepositAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MaturityAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("InterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LienNotation"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CertificateNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TDSAmount"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("MaturityIntimation"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TransferAccountId"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TransferFreequencyCode"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ExtraInterestRate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedby"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("BankAccountNumber"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CalculationMethod"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("GraceDate"))
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PaymentFrequency"))
            ' Last placeholder; it pairs with the last column, TempReceiptNumber, in the column
            ' list.
            sqlCommand.AppendFormat(",{0}", db.BuildParameterName("TempReceiptNumber"))
            sqlCommand.Append(")")
            ' The insert and the select run as one batch. scope_identity therefore returns the
            ' identity created by this insert in this scope, and ExecuteScalar returns that value
            ' as the first column of the only result row.
            sqlCommand.Append(" select scope_identity()")

            ' The parameters below are added to this command under the same names that
            ' BuildParameterName produced for the placeholders, so each placeholder is bound by
            ' name.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' A single holder that is reused for every column. It receives either the property
            ' value or DBNull.Value just before each AddInParameter call.
            Dim param As Object


            ' Nullable properties that are Nothing are sent as DBNull.Value so that the column
            ' stores SQL NULL. Unlike Update, Insert treats no numeric value as a null marker, so
            ' an Integer.MinValue here is written as that number.
            If d_fd.AccountId IsNot Nothing Then
                param = d_fd.AccountId
            Else
                param = DBNull.Value
            End If
            ' Passed as DbType.Int32; the boxed nullable with a value reaches the provider as a
            ' plain Integer.
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, param)
            If d_fd.DepositSchemeId IsNot Nothing Then
                param = d_fd.DepositSchemeId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, param)
            If d_fd.DepositUnit IsNot Nothing Then
                param = d_fd.DepositUnit
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositUnit"), DbType.Int32, param)
            If d_fd.DepositPeriod IsNot Nothing Then
                param = d_fd.DepositPeriod
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositPeriod"), DbType.Int32, param)
            ' For dates, both Nothing and DateTime.MinValue become NULL. For example, a
            ' DepositDate that was never assigned and so holds the default DateTime is stored as
            ' NULL rather than as year 1. AndAlso keeps .Value from being read when the property
            ' is Nothing.
            If d_fd.DepositDate IsNot Nothing AndAlso d_fd.DepositDate.Value <> DateTime.MinValue Then
                param = d_fd.DepositDate
            Else
                param = DBNull.Value
            End If
            ' Sent as DbType.DateTime. Only a real date, or NULL through the check above, reaches
            ' the provider.
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositDate"), DbType.DateTime, param)
            If d_fd.MaturityDate IsNot Nothing AndAlso d_fd.MaturityDate.Value <> DateTime.MinValue Then
                param = d_fd.MaturityDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MaturityDate"), DbType.DateTime, param)
            If d_fd.DepositAmount IsNot Nothing Then
                param = d_fd.DepositAmount
            Else
                param = DBNull.Value
            End If
            ' Money amounts go as DbType.Decimal. Decimal.MinValue gets no special handling on
            ' insert and would be sent as a number.
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositAmount"), DbType.Decimal, param)
            If d_fd.MaturityAmount IsNot Nothing Then
                param = d_fd.MaturityAmount
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MaturityAmount"), DbType.Decimal, param)
            If d_fd.InterestRate IsNot Nothing Then
                param = d_fd.InterestRate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, param)
            If d_fd.LienNotation IsNot Nothing Then
                param = d_fd.LienNotation
            Else
                param = DBNull.Value
            End If
            ' LienNotation is a nullable Boolean, sent as DbType.Boolean. Nothing stores NULL,
            ' while False stores a real false value.
            db.AddInParameter(dbCommand, db.BuildParameterName("LienNotation"), DbType.Boolean, param)
            If d_fd.CertificateNumber IsNot Nothing Then
                param = d_fd.CertificateNumber
            Else
                param = DBNull.Value
            End If
            ' CertificateNumber is bound as an integer column and follows the same Nothing-to-NULL
            ' rule as the other Int32 fields.
            db.AddInParameter(dbCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, param)
            If d_fd.TDSAmount IsNot Nothing Then
                param = d_fd.TDSAmount
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, param)
            If d_fd.MaturityIntimation IsNot Nothing Then
                param = d_fd.MaturityIntimation
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MaturityIntimation"), DbType.Boolean, param)
            If d_fd.TransferAccountId IsNot Nothing Then
                param = d_fd.TransferAccountId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransferAccountId"), DbType.Int32, param)
            If d_fd.TransferFreequencyCode IsNot Nothing Then
                param = d_fd.TransferFreequencyCode
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("TransferFreequencyCode"), DbType.Int32, param)
            If d_fd.ExtraInterestRate IsNot Nothing Then
                param = d_fd.ExtraInterestRate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, param)
            If d_fd.CreatedBy IsNot Nothing Then
                param = d_fd.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)
            ' Audit dates follow the same rule as the deposit dates, so a CreatedOn that was left
            ' at DateTime.MinValue is stored as NULL.
            If d_fd.CreatedOn IsNot Nothing AndAlso d_fd.CreatedOn.Value <> DateTime.MinValue Then
                param = d_fd.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)
            If d_fd.LastModifiedby IsNot Nothing Then
                param = d_fd.LastModifiedby
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedby"), DbType.Int32, param)
            If d_fd.LastModifiedOn IsNot Nothing AndAlso d_fd.LastModifiedOn.Value <> DateTime.MinValue Then
                param = d_fd.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)
            ' Strings only test for Nothing. An empty string is stored as an empty string, not as
            ' NULL.
            If d_fd.BankAccountNumber IsNot Nothing Then
                param = d_fd.BankAccountNumber
            Else
                param = DBNull.Value
            End If
            ' Sent as DbType.String; any length limit is left for the database to enforce.
            db.AddInParameter(dbCommand, db.BuildParameterName("BankAccountNumber"), DbType.String, param)
            If d_fd.CalculationMethod IsNot Nothing Then
                param = d_fd.CalculationMethod
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CalculationMethod"), DbType.Int32, param)
            If d_fd.GraceDate IsNot Nothing AndAlso d_fd.GraceDate.Value <> DateTime.MinValue Then
                param = d_fd.GraceDate
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("GraceDate"), DbType.DateTime, param)
            If d_fd.PaymentFrequency IsNot Nothing Then
                param = d_fd.PaymentFrequency
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaymentFrequency"), DbType.Int32, param)
            If d_fd.TempReceiptNumber IsNot Nothing Then
                param = d_fd.TempReceiptNumber
            Else
                param = DBNull.Value
            End If
            ' Last parameter. Every placeholder in the values list now has exactly one matching
            ' parameter.
            db.AddInParameter(dbCommand, db.BuildParameterName("TempReceiptNumber"), DbType.String, param)


            Try

                ' execute the command and get the result in return
                If transaction Is Nothing Then
                    ' With no transaction, the Database object runs the batch on a connection of
                    ' its own. CInt converts the scope_identity result, which SQL Server returns
                    ' as a decimal, to an Integer. If the execution throws, FdId is not assigned.
                    FdId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ' Runs on the transaction's connection, so the new row and its identity are
                    ' visible only inside that transaction until the caller commits.
                    FdId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch e As Exception

                ' The exception is passed on to the caller. Nothing is logged or changed here, and
                ' the Finally block below still runs first.
                Throw e

            Finally

                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection is owned by the caller and must stay open for any later commands and
                ' for the commit or rollback.
                If transaction Is Nothing Then
                    ' The command may have no connection attached, so this check comes before
                    ' reading State.
                    If Not (dbCommand.Connection Is Nothing) Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            ' Closes only an open connection, so calling Close on a connection
                            ' that is already closed is avoided.
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try
        End Sub

#End Region

#Region "Update Overloads Method"

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to update.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd) As Integer

            ' With criteria Nothing, the full overload builds "where FdId = @FdId" and takes the
            ' key from d_fd.FdId. No transaction is used, and the default connection name applies.
            Return Update(d_fd, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd"> d_Fd object to update.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction) As Integer

            ' Updates by primary key inside the caller's transaction; the connection is left open
            ' afterwards.
            Return Update(d_fd, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd"> d_Fd object to update.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Updates by primary key inside the caller's transaction, against the named
            ' connection.
            Return Update(d_fd, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to update.</param>
        ''' <param name="criteria">Custom filter criteria.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal criteria As String) As Integer

            ' With a non-empty criteria, the key is ignored and every row that matches the
            ' criteria receives the same SET values. An empty criteria falls back to matching on
            ' FdId.
            Return Update(d_fd, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to update.</param>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria update against a named connection, without a transaction.
            Return Update(d_fd, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to update.</param>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria update inside the caller's transaction on the default connection.
            Return Update(d_fd, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the d_Fd table.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to update.</param>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Update(ByVal d_fd As d_Fd, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create an instance of Database Class
            Dim db As Database = Nothing
            ' Same connection-name fallback as Insert: an empty name means the default from
            ' ConfigManager.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Assigned only after the SET text is complete. The early return for an empty SET list
            ' never creates a command.
            Dim dbCommand As DbCommand

            ' The builder first holds only the comma-separated SET assignments. The WHERE clause
            ' is appended to it next, and the "update d_Fd set " prefix is inserted at the front
            ' last of all.
            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' Append comma seperated values.

            If Not d_fd.AccountId Is Nothing Then
                ' A ", " separator goes in only when the builder already holds an assignment, so
                ' the first assignment has none. For example, with only AccountId and
                ' DepositAmount set, the text becomes "AccountId = @AccountId, DepositAmount =
                ' @DepositAmount".
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                ' Only properties that are not Nothing take part, which makes this a partial
                ' update: a Nothing property leaves its column unchanged. To set a column to NULL,
                ' the caller puts a MinValue marker in the property, and the parameter block turns
                ' it into DBNull.
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If Not d_fd.DepositSchemeId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DepositSchemeId = {0}", db.BuildParameterName("DepositSchemeId"))
            End If
            If Not d_fd.DepositUnit Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DepositUnit = {0}", db.BuildParameterName("DepositUnit"))
            End If
            If Not d_fd.DepositPeriod Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DepositPeriod = {0}", db.BuildParameterName("DepositPeriod"))
            End If
            ' A DepositDate equal to DateTime.MinValue is still included here. Its parameter is
            ' sent as NULL further down, which clears the column.
            If Not d_fd.DepositDate Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DepositDate = {0}", db.BuildParameterName("DepositDate"))
            End If
            If Not d_fd.MaturityDate Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("MaturityDate = {0}", db.BuildParameterName("MaturityDate"))
            End If
            If Not d_fd.DepositAmount Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("DepositAmount = {0}", db.BuildParameterName("DepositAmount"))
            End If
            If Not d_fd.MaturityAmount Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("MaturityAmount = {0}", db.BuildParameterName("MaturityAmount"))
            End If
            If Not d_fd.InterestRate Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If
            ' Boolean fields have no null marker. A LienNotation that holds a value is always
            ' written as that value, so this method cannot reset the column to NULL.
            If Not d_fd.LienNotation Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LienNotation = {0}", db.BuildParameterName("LienNotation"))
            End If
            If Not d_fd.CertificateNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CertificateNumber = {0}", db.BuildParameterName("CertificateNumber"))
            End If
            If Not d_fd.TDSAmount Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TDSAmount = {0}", db.BuildParameterName("TDSAmount"))
            End If
            If Not d_fd.MaturityIntimation Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("MaturityIntimation = {0}", db.BuildParameterName("MaturityIntimation"))
            End If
            If Not d_fd.TransferAccountId Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransferAccountId = {0}", db.BuildParameterName("TransferAccountId"))
            End If
            If Not d_fd.TransferFreequencyCode Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransferFreequencyCode = {0}", db.BuildParameterName("TransferFreequencyCode"))
            End If
            If Not d_fd.ExtraInterestRate Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ExtraInterestRate = {0}", db.BuildParameterName("ExtraInterestRate"))
            End If
            If Not d_fd.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If Not d_fd.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If Not d_fd.LastModifiedby Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedby = {0}", db.BuildParameterName("LastModifiedby"))
            End If
            If Not d_fd.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' Strings are included whenever they are not Nothing. There is no marker for NULL, so
            ' an empty string is written as an empty string.
            If Not d_fd.BankAccountNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("BankAccountNumber = {0}", db.BuildParameterName("BankAccountNumber"))
            End If
            If Not d_fd.CalculationMethod Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CalculationMethod = {0}", db.BuildParameterName("CalculationMethod"))
            End If
            If Not d_fd.GraceDate Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("GraceDate = {0}", db.BuildParameterName("GraceDate"))
            End If
            If Not d_fd.PaymentFrequency Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PaymentFrequency = {0}", db.BuildParameterName("PaymentFrequency"))
            End If
            If Not d_fd.TempReceiptNumber Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TempReceiptNumber = {0}", db.BuildParameterName("TempReceiptNumber"))
            End If


            ' No property was set, so no statement is built or executed and 0 comes back, the same
            ' as a match with no rows. The Database object has already been created by this point,
            ' but no connection is used.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            'Append WHERE clause.

            If String.IsNullOrEmpty(criteria) Then
                ' Primary-key path: the placeholder is filled at the end of the parameter block
                ' from d_fd.FdId. With criteria absent, every row other than that FdId is left
                ' alone.
                sqlCommand.AppendFormat("  where  FdId = {0}", db.BuildParameterName("FdId"))
            Else
                ' The criteria is appended after WHERE as literal SQL text with no parameters
                ' added for it, so the caller must write its column names and values in SQL
                ' syntax. For example, "AccountId = 7" updates every deposit row of account 7.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            'Enclose SET clause.

            sqlCommand.Insert(0, "update d_Fd set ")

            ' By now the full text reads, for example, "update d_Fd set AccountId = @AccountId
            ' where  FdId = @FdId", and the command is created from it.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            ' This parameter block repeats the Nothing tests of the SET block, so every
            ' placeholder gets exactly one parameter and no parameter is left unused. If a
            ' property is added or changed in one block, the other must change with it.
            If Not d_fd.AccountId Is Nothing Then
                ' Integer.MinValue serves as the request to clear the column. For example, an
                ' AccountId of Integer.MinValue still produces "AccountId = @AccountId", but the
                ' parameter carries DBNull, so the column becomes NULL.
                If d_fd.AccountId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, d_fd.AccountId)
                End If
            End If

            If Not d_fd.DepositSchemeId Is Nothing Then
                ' Same Integer.MinValue-to-NULL rule as for AccountId; any other value, including
                ' 0, is written as given.
                If d_fd.DepositSchemeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, d_fd.DepositSchemeId)
                End If
            End If

            If Not d_fd.DepositUnit Is Nothing Then
                If d_fd.DepositUnit = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositUnit"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositUnit"), DbType.Int32, d_fd.DepositUnit)
                End If
            End If

            If Not d_fd.DepositPeriod Is Nothing Then
                If d_fd.DepositPeriod = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositPeriod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositPeriod"), DbType.Int32, d_fd.DepositPeriod)
                End If
            End If

            ' DateTime.MinValue becomes NULL. A date left at its default therefore clears
            ' DepositDate, while Nothing leaves the column unchanged.
            If Not d_fd.DepositDate Is Nothing Then
                If d_fd.DepositDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositDate"), DbType.DateTime, d_fd.DepositDate)
                End If
            End If

            If Not d_fd.MaturityDate Is Nothing Then
                If d_fd.MaturityDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MaturityDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MaturityDate"), DbType.DateTime, d_fd.MaturityDate)
                End If
            End If

            If Not d_fd.DepositAmount Is Nothing Then
                ' Decimal.MinValue is the marker for NULL on amounts, so a DepositAmount of 0 is
                ' written as zero, not as NULL.
                If d_fd.DepositAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositAmount"), DbType.Decimal, d_fd.DepositAmount)
                End If
            End If

            If Not d_fd.MaturityAmount Is Nothing Then
                If d_fd.MaturityAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MaturityAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MaturityAmount"), DbType.Decimal, d_fd.MaturityAmount)
                End If
            End If

            If Not d_fd.InterestRate Is Nothing Then
                If d_fd.InterestRate = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterestRate"), DbType.Decimal, d_fd.InterestRate)
                End If
            End If

            If Not d_fd.LienNotation Is Nothing Then
                ' Passed straight through, with no marker check, because a Boolean has no spare
                ' value to stand for NULL.
                db.AddInParameter(dbCommand, db.BuildParameterName("LienNotation"), DbType.Boolean, d_fd.LienNotation)
            End If

            If Not d_fd.CertificateNumber Is Nothing Then
                ' CertificateNumber uses the Integer.MinValue marker like the other integer
                ' columns.
                If d_fd.CertificateNumber = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CertificateNumber"), DbType.Int32, d_fd.CertificateNumber)
                End If
            End If

            ' TDSAmount uses the Decimal.MinValue marker like the other amounts.
            If Not d_fd.TDSAmount Is Nothing Then
                If d_fd.TDSAmount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TDSAmount"), DbType.Decimal, d_fd.TDSAmount)
                End If
            End If

            If Not d_fd.MaturityIntimation Is Nothing Then
                ' Like LienNotation, the value is always written as it is.
                db.AddInParameter(dbCommand, db.BuildParameterName("MaturityIntimation"), DbType.Boolean, d_fd.MaturityIntimation)
            End If

            If Not d_fd.TransferAccountId Is Nothing Then
                If d_fd.TransferAccountId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferAccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferAccountId"), DbType.Int32, d_fd.TransferAccountId)
                End If
            End If

            If Not d_fd.TransferFreequencyCode Is Nothing Then
                If d_fd.TransferFreequencyCode = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferFreequencyCode"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TransferFreequencyCode"), DbType.Int32, d_fd.TransferFreequencyCode)
                End If
            End If

            If Not d_fd.ExtraInterestRate Is Nothing Then
                If d_fd.ExtraInterestRate = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExtraInterestRate"), DbType.Decimal, d_fd.ExtraInterestRate)
                End If
            End If

            If Not d_fd.CreatedBy Is Nothing Then
                If d_fd.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, d_fd.CreatedBy)
                End If
            End If

            ' CreatedOn can be cleared to NULL with DateTime.MinValue, and it is overwritten
            ' whenever it is not Nothing, so a caller doing an ordinary edit should leave it
            ' Nothing to keep the stored creation date.
            If Not d_fd.CreatedOn Is Nothing Then
                If d_fd.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_fd.CreatedOn)
                End If
            End If

            If Not d_fd.LastModifiedby Is Nothing Then
                If d_fd.LastModifiedby = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedby"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedby"), DbType.Int32, d_fd.LastModifiedby)
                End If
            End If

            If Not d_fd.LastModifiedOn Is Nothing Then
                If d_fd.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_fd.LastModifiedOn)
                End If
            End If

            If Not d_fd.BankAccountNumber Is Nothing Then
                ' The string goes as it is. The Nothing test above has already kept this parameter
                ' out when the property is Nothing.
                db.AddInParameter(dbCommand, db.BuildParameterName("BankAccountNumber"), DbType.String, d_fd.BankAccountNumber)
            End If

            If Not d_fd.CalculationMethod Is Nothing Then
                If d_fd.CalculationMethod = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationMethod"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CalculationMethod"), DbType.Int32, d_fd.CalculationMethod)
                End If
            End If

            ' GraceDate follows the same DateTime.MinValue-to-NULL rule as the other dates.
            If Not d_fd.GraceDate Is Nothing Then
                If d_fd.GraceDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GraceDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GraceDate"), DbType.DateTime, d_fd.GraceDate)
                End If
            End If

            If Not d_fd.PaymentFrequency Is Nothing Then
                If d_fd.PaymentFrequency = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentFrequency"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentFrequency"), DbType.Int32, d_fd.PaymentFrequency)
                End If
            End If

            If Not d_fd.TempReceiptNumber Is Nothing Then
                ' Last SET parameter; it matches the final optional assignment in the SET text.
                db.AddInParameter(dbCommand, db.BuildParameterName("TempReceiptNumber"), DbType.String, d_fd.TempReceiptNumber)
            End If


            ' add the primary key parameter when no criteria string is passed.

            If String.IsNullOrEmpty(criteria) Then
                ' Added only on the key path, mirroring the WHERE choice above. On the criteria
                ' path no "FdId" placeholder exists, so adding a parameter for it would leave one
                ' unmatched.
                db.AddInParameter(dbCommand, db.BuildParameterName("FdId"), DbType.Int32, d_fd.FdId)
            End If

            Try

                ' execute the command and get the result in return
                If transaction Is Nothing Then
                    ' Returns the number of rows affected as the provider reports it: 0 when no
                    ' row matched, and possibly more than one on the criteria path.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    ' Runs within the caller's transaction, so the change can still be rolled back
                    ' by the caller.
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch e As Exception

                Throw e

            Finally

                ' Same rule as Insert: the connection is closed only when this method is the one
                ' that owns it.
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Function

#End Region

#Region "Delete Overloads Method"

        ''' <summary>
        ''' Deletes a record from the d_Fd table by its primary key.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to delete.</param>
        Public Shared Function Delete(ByVal d_fd As d_Fd) As Integer

            ' Deletes by primary key with criteria Nothing, so d_fd must not be Nothing, because
            ' its FdId is read to fill the parameter.
            Return Delete(d_fd, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the d_Fd table by its primary key.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to delete.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Delete(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction) As Integer

            ' Deletes by key inside the caller's transaction; the deletion becomes permanent only
            ' when the caller commits.
            Return Delete(d_fd, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the d_Fd table by its primary key.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to delete.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Delete(ByVal d_fd As d_Fd, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Deletes by key inside the caller's transaction, against the named connection.
            Return Delete(d_fd, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes records from the d_Fd table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' Passes d_fd as Nothing, so the criteria must be non-empty. An empty criteria would
            ' send the call down the primary-key path, which reads d_fd.FdId.
            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes records from the d_Fd table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria delete against a named connection; the same rule applies that the criteria
            ' must not be empty.
            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes records from the d_Fd table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria delete inside the caller's transaction; the criteria must not be empty.
            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes records from the d_Fd table by primary key or by criteria.
        ''' </summary>
        ''' <param name="d_fd">d_Fd object to delete.</param>
        ''' <param name="criteria">Custom filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connectionstring name value to be used to connect to database.</param>
        Public Shared Function Delete(ByVal d_fd As d_Fd, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Create an instance of Database Class
            Dim db As Database = Nothing
            ' Same connection-name fallback as the other write methods.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()

            ' AppendFormat with no placeholders behaves like Append here. There is no WHERE yet;
            ' one is always added next, so a delete of the whole table is never produced by this
            ' method alone.
            sqlCommand.AppendFormat("delete from d_Fd")

            ' Primary-key path, matching exactly one FdId. The parameter for it is added at the
            ' matching check below.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where FdId =  {0}", db.BuildParameterName("FdId"))
            Else
                ' The criteria is appended as literal SQL after WHERE, and every row it matches is
                ' removed. For example, "AccountId = 7" deletes all deposits of account 7.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' The same test as the WHERE choice, so the @FdId parameter exists exactly when its
            ' placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FdId"), DbType.Int32, d_fd.FdId)
            End If

            Try

                ' execute the command and get the result in return
                If transaction Is Nothing Then
                    ' Returns the number of rows deleted; 0 means nothing matched, and no
                    ' exception is raised for that case.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch e As Exception

                Throw e

            Finally

                ' The connection is closed only when no transaction was supplied, as in Insert and
                ' Update.
                If transaction Is Nothing Then
                    If Not (dbCommand.Connection Is Nothing) Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If

            End Try

        End Function

#End Region

#Region "Retrieve Overloads List Method"

        ''' <summary>
        ''' Retrieves a list of d_Fd objects that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Discriminate criteria.</param>
        ''' <param name="connectionStringName">Connection String name value to be used to connect to database</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of d_Fd)

            ' Central read method: the other Retrieve overloads and RetrieveByKey all come here.
            Dim db As Database
            Dim dataReader As IDataReader

            ' select * returns every column. BuildList reads the columns by name, so their order
            ' does not matter, but each name it reads must be present in the result.
            Dim sqlCommand As String = "select * from d_Fd"

            ' An empty or Nothing criteria reads the whole table.
            If Not String.IsNullOrEmpty(criteria) Then
                ' The criteria is concatenated as literal SQL. For example, "AccountId = 7"
                ' produces "select * from d_Fd where AccountId = 7".
                sqlCommand &= " where " & criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Set before the Try so that the Finally block can safely test it when ExecuteReader
            ' throws before assigning a reader.
            dataReader = Nothing

            Try

                ' Runs as plain text with no transaction argument, so the read always uses the
                ' Database object's own connection, never a caller's transaction.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

                ' BuildList consumes the reader completely before the Return takes effect. The
                ' Finally block then runs after the list is built, so closing the reader cannot
                ' cut the read short.
                Return BuildList(dataReader)

            Catch e As Exception

                Throw e

            Finally

                ' The reader is Nothing when ExecuteReader itself failed; in that case there is
                ' nothing to close.
                If Not dataReader Is Nothing Then

                    ' Closes the reader once the rows are read or an error has occurred.
                    If Not dataReader.IsClosed Then dataReader.Close()

                End If

            End Try

        End Function

        ''' <summary>
        ''' Retrieves a list of all d_Fd objects.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of d_Fd)

            ' No criteria and the default connection, so every row of d_Fd is returned.
            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Retrieves a list of d_Fd objects that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Discriminate criteria.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of d_Fd)

            ' Applies the criteria on the default connection name.
            Return Retrieve(criteria, String.Empty)

        End Function

#End Region

#Region "Retrieve Overloads Method"

        ''' <summary>
        ''' Retrieves a d_Fd object by its primary key.
        ''' </summary>
        ''' <param name="fdid">FdId of the type int.</param>
        ''' <param name="connectionStringName">Connection String name value to be used to connect to database</param>
        Public Shared Function RetrieveByKey(ByVal fdid As Integer, ByVal connectionStringName As String) As d_Fd

            ' The key is formatted into the criteria as text. For example, fdid 42 gives "FdId =
            ' 42", and so "select * from d_Fd where FdId = 42". Because fdid is an Integer, the
            ' text can hold only a number.
            Dim d_fdList As List(Of d_Fd) = Retrieve(String.Format("FdId = {0}", fdid), connectionStringName)

            ' No matching row gives Nothing, not an exception, so callers must test the result
            ' before using it.
            If d_fdList.Count = 0 Then
                Return Nothing
            End If

            ' Returns the first row the reader produced; any further matches are ignored.
            Return d_fdList(0)
        End Function

        ''' <summary>
        ''' Retrieves a d_Fd object by its primary key.
        ''' </summary>
        ''' <param name="fdid">FdId of the type int.</param>
        Public Shared Function RetrieveByKey(ByVal fdid As Integer) As d_Fd

            ' Looks up the key on the default connection name.
            Return RetrieveByKey(fdid, String.Empty)

        End Function

#End Region

#Region "BuildList"

        ''' <summary>
        ''' Reads the values from the resultset and keeps in a list of d_Fd objects.
        ''' </summary>
        ''' <param name="dataReader"> IDataReader object.</param>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of d_Fd)

            ' Starts empty and is returned empty, not as Nothing, when the reader has no rows.
            Dim d_fdList As List(Of d_Fd) = New List(Of d_Fd)

            Dim d_fd As d_Fd

            ' Read moves to the next row and returns False after the last one, which ends the
            ' loop.
            While dataReader.Read()

                ' A new object for each row keeps the list entries independent of one another.
                d_fd = New d_Fd

                ' Each column is tested for DBNull before conversion. A NULL column leaves the
                ' property at the value a new d_Fd holds. A column name missing from the result
                ' raises an exception from the reader's indexer.
                If Not IsDBNull(dataReader("FdId")) Then d_fd.FdId = CInt(dataReader("FdId"))
                If Not IsDBNull(dataReader("AccountId")) Then d_fd.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("DepositSchemeId")) Then d_fd.DepositSchemeId = CInt(dataReader("DepositSchemeId"))
                If Not IsDBNull(dataReader("DepositUnit")) Then d_fd.DepositUnit = CInt(dataReader("DepositUnit"))
                If Not IsDBNull(dataReader("DepositPeriod")) Then d_fd.DepositPeriod = CInt(dataReader("DepositPeriod"))
                ' CDate converts the provider's date value. A NULL date stays unassigned,
                ' mirroring Insert, which stores both Nothing and DateTime.MinValue as NULL.
                If Not IsDBNull(dataReader("DepositDate")) Then d_fd.DepositDate = CDate(dataReader("DepositDate"))
                If Not IsDBNull(dataReader("MaturityDate")) Then d_fd.MaturityDate = CDate(dataReader("MaturityDate"))
                ' CDec reads the numeric column as a Decimal, so no floating-point rounding is
                ' involved.
                If Not IsDBNull(dataReader("DepositAmount")) Then d_fd.DepositAmount = CDec(dataReader("DepositAmount"))
                If Not IsDBNull(dataReader("MaturityAmount")) Then d_fd.MaturityAmount = CDec(dataReader("MaturityAmount"))
                If Not IsDBNull(dataReader("InterestRate")) Then d_fd.InterestRate = CDec(dataReader("InterestRate"))
                ' CBool converts the provider's boolean value to Boolean.
                If Not IsDBNull(dataReader("LienNotation")) Then d_fd.LienNotation = CBool(dataReader("LienNotation"))
                If Not IsDBNull(dataReader("CertificateNumber")) Then d_fd.CertificateNumber = CInt(dataReader("CertificateNumber"))
                If Not IsDBNull(dataReader("TDSAmount")) Then d_fd.TDSAmount = CDec(dataReader("TDSAmount"))
                If Not IsDBNull(dataReader("MaturityIntimation")) Then d_fd.MaturityIntimation = CBool(dataReader("MaturityIntimation"))
                If Not IsDBNull(dataReader("TransferAccountId")) Then d_fd.TransferAccountId = CInt(dataReader("TransferAccountId"))
                If Not IsDBNull(dataReader("TransferFreequencyCode")) Then d_fd.TransferFreequencyCode = CInt(dataReader("TransferFreequencyCode"))
                If Not IsDBNull(dataReader("ExtraInterestRate")) Then d_fd.ExtraInterestRate = CDec(dataReader("ExtraInterestRate"))
                If Not IsDBNull(dataReader("CreatedBy")) Then d_fd.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then d_fd.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedby")) Then d_fd.LastModifiedby = CInt(dataReader("LastModifiedby"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then d_fd.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                ' CStr keeps the text as stored, including empty strings.
                If Not IsDBNull(dataReader("BankAccountNumber")) Then d_fd.BankAccountNumber = CStr(dataReader("BankAccountNumber"))
                If Not IsDBNull(dataReader("CalculationMethod")) Then d_fd.CalculationMethod = CInt(dataReader("CalculationMethod"))
                If Not IsDBNull(dataReader("GraceDate")) Then d_fd.GraceDate = CDate(dataReader("GraceDate"))
                If Not IsDBNull(dataReader("PaymentFrequency")) Then d_fd.PaymentFrequency = CInt(dataReader("PaymentFrequency"))
                If Not IsDBNull(dataReader("TempReceiptNumber")) Then d_fd.TempReceiptNumber = CStr(dataReader("TempReceiptNumber"))

                ' Rows are added in the order the reader returns them. No ORDER BY is used, so
                ' that order is whatever the database produces.
                d_fdList.Add(d_fd)

            End While

            ' The list holds one object per row read, and is empty when nothing matched.
            Return d_fdList

        End Function

#End Region

#Region "ToListOfObjects"

        ''' <summary>
        ''' Creates a collection of d_Fd object with the data in the DataTable object
        ''' </summary>
        ''' <param name="dt">DataTable filled with data</param>
        ''' <returns>Returns List of d_Fd objects</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of d_Fd)
            ' Zero rows return Nothing, not an empty list, unlike Retrieve. Callers must check for
            ' Nothing before iterating the result.
            If dt.Rows.Count = 0 Then Return Nothing


            Dim d_fdList As List(Of d_Fd) = New List(Of d_Fd)
            ' This first instance serves only to obtain the property list; a fresh object replaces
            ' it for every row.
            Dim d_fd As New d_Fd

            Dim dr As DataRow
            Dim rowIndex As Integer = 0
            ' Reflection runs once, and the public properties of d_Fd drive the column mapping for
            ' all rows.
            Dim properties() As PropertyInfo = d_fd.GetType.GetProperties()

            ' Walks the rows by index, from 0 to Rows.Count - 1.
            While rowIndex < dt.Rows.Count
                dr = dt.Rows(rowIndex)
                ' A new object for each row, so the list entries are independent.
                d_fd = New d_Fd
                For Each prop As PropertyInfo In properties
                    ' Every public property of d_Fd needs a column of the same name in dt;
                    ' otherwise dr(prop.Name) throws. A DBNull column value becomes Nothing on the
                    ' property.
                    If (dr(prop.Name) Is DBNull.Value) Then
                        prop.SetValue(d_fd, Nothing, Nothing)
                    Else
                        ' The column value is assigned without conversion, so the column's type
                        ' must suit the property. For example, an Int32 column fits an integer
                        ' property, while a string column holding "42" would fail at SetValue.
                        prop.SetValue(d_fd, dr(prop.Name), Nothing)
                    End If
                Next
                ' Objects are added in the row order of the DataTable.
                d_fdList.Add(d_fd)
                rowIndex += 1
            End While

            ' Explicitly setting objects to null[nothing]
            d_fd = Nothing
            ' Only the local references are released; the returned list is unaffected.
            properties = Nothing

            ' Holds one object for each row of dt, in the same order.
            Return d_fdList
        End Function

#End Region

#Region "ToDataTable"

        ''' <summary>
        ''' Creates a DataTable with the data in the collection of d_Fd object
        ''' </summary>
        ''' <param name="d_fdList">List of d_Fd objects to be written to DataTable </param>
        ''' <returns>Returns DataTable created</returns>
        Public Shared Function ToDataTable(ByVal d_fdList As List(Of d_Fd)) As DataTable
            ' An empty list returns Nothing, not an empty table. A Nothing list would raise an
            ' exception at Count.
            If d_fdList.Count = 0 Then Return Nothing

            Dim d_fd As d_Fd
            Dim dr As DataRow
            ' The property set is taken from the first element's type and then applied to every
            ' element, so all elements are expected to share that type.
            Dim properties() As PropertyInfo = d_fdList(0).GetType.GetProperties()
            ' Columns come first and are defined from the properties; the rows are filled
            ' afterwards.
            Dim dt As DataTable = New DataTable()
            Dim rowIndex As Integer = 0

            ' rowIndex serves here as the property index; it is reset to 0 before the row loop.
            While rowIndex < properties.Length
                Dim prop As PropertyInfo = properties(rowIndex)
                ' A DataColumn does not accept Nullable types, so for generic property types the
                ' underlying type name is taken from the type's string form. For Nullable(Of
                ' Integer), "System.Nullable`1[System.Int32]" is cut from "[" to give
                ' "[System.Int32]", and stripping the brackets leaves "System.Int32", which
                ' Type.GetType resolves without throwing and ignoring case.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' A non-generic type such as String is used directly as the column type.
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If

                rowIndex += 1
            End While

            ' Reset so that the same counter can walk the list elements.
            rowIndex = 0
            While rowIndex < d_fdList.Count
                d_fd = d_fdList(rowIndex)
                ' NewRow gives a row with the table's columns; it becomes part of the table only
                ' at Rows.Add.
                dr = dt.NewRow()
                For Each prop As PropertyInfo In properties
                    ' A Nothing property is stored as DBNull.Value, since a DataRow marks a
                    ' missing value that way.
                    If prop.GetValue(d_fd, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        ' A Nullable that holds a value is boxed as its underlying type, which
                        ' matches the unwrapped column type chosen above.
                        dr(prop.Name) = prop.GetValue(d_fd, Nothing)
                    End If
                Next
                ' Rows keep the order of the list.
                dt.Rows.Add(dr)
                rowIndex += 1
            End While

            ' Explicitly setting objects to null[nothing]
            dr = Nothing
            properties = Nothing

            ' Returns a table with one column for each public property of d_Fd and one row for
            ' each list element.
            Return dt
        End Function

#End Region

    End Class

End Namespace
