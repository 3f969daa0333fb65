#Region " Namespaces "
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps c_LoanInterestHistory model objects to and from the c_LoanInterestHistory table using
    ''' Enterprise Library Database objects. Each family of overloads (Insert, Update, Delete,
    ''' Retrieve) funnels into one full overload. That overload resolves the connection, builds
    ''' parameterized SQL text and runs it either alone or inside a caller's DbTransaction. Without
    ''' a transaction it closes the connection afterwards. All members are Shared and the class
    ''' keeps no state between calls, so each call creates its own Database from configuration.
    ''' </summary>
    Public Class c_LoanInterestHistoryDalc


#Region " public Members Functions "

        ''**************************** Insert Data ********************************

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory)

            ' Passes the literal 0 into the ByRef id parameter, so VB hands the full overload a
            ' temporary copy and the identity written back for the new row is discarded; callers
            ' who need the id must use an overload that takes LoanInteresHistoryId.
            Insert(c_loaninteresthistory, Nothing, String.Empty, 0)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal connectionStringName As String)

            ' Like the one-argument form but against a named connection string; the generated id
            ' again goes into a temporary and is lost.
            Insert(c_loaninteresthistory, Nothing, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="LoanInteresHistoryId"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByRef LoanInteresHistoryId As Int32)

            ' The caller's variable is passed straight through ByRef, so after the call it holds
            ' the identity value that scope_identity() reported for the inserted row.
            Insert(c_loaninteresthistory, Nothing, String.Empty, LoanInteresHistoryId)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="LoanInteresHistoryId"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal connectionStringName As String, ByRef LoanInteresHistoryId As Int32)

            ' Combines a named connection with the ByRef id, so the caller gets the new identity
            ' from that database.
            Insert(c_loaninteresthistory, Nothing, connectionStringName, LoanInteresHistoryId)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="LoanInteresHistoryId"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction, ByRef LoanInteresHistoryId As Int32)

            ' With a transaction the insert runs on the transaction's connection and commits or
            ' rolls back with it; String.Empty still resolves the default Database, which is used
            ' to build parameter names and run the command.
            Insert(c_loaninteresthistory, transaction, String.Empty, LoanInteresHistoryId)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            ' Transaction plus named connection; the id goes into a temporary made from the
            ' literal 0 and is not returned.
            Insert(c_loaninteresthistory, transaction, connectionStringName, 0)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction)

            ' Transaction only, default connection, id not returned.
            Insert(c_loaninteresthistory, transaction, String.Empty, 0)

        End Sub

        ''' <summary>
        ''' Insert A c_LoanInterestHistory object into Database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="connectionStringName"></param>
        ''' <param name="transaction"></param>
        ''' <param name="LoanInteresHistoryId"></param>
        Public Shared Sub Insert(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanInteresHistoryId As Int32)

            '*** Create Instance of Database
            Dim db As Database

            '*** If ConnectionStringName is null or empty then we are considering DBName as default ConnectionStringName

            If String.IsNullOrEmpty(connectionStringName) Then

                ' Both Nothing and String.Empty fall back to the name given by
                ' ConfigManager.ConnectionStringName, which is why the short overloads pass
                ' String.Empty.
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                ' Any other value must be a connection string name that Enterprise Library
                ' configuration knows, or CreateDatabase fails before any SQL is built.
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            '*** Create A SQL String

            '*** You can write SqlString directly in CreateCommand Function

            Dim cmd As DbCommand

            ' Holds each parameter value in turn. Assigning a Nullable that has a value boxes only
            ' the underlying Int32, Decimal or DateTime, so the provider receives a plain value or
            ' DBNull.
            Dim objValue As Object

            Dim sb As New StringBuilder
            sb.Append("insert into c_LoanInterestHistory(")
            ' Column order here must match the order of placeholders appended below, since each
            ' value in the VALUES list fills the column at the same position. LoanInteresHistoryId
            ' is absent because the database generates it, and scope_identity() reports it.
            sb.Append("[AccountId], [FromDate], [InterestRate], [PenalRate], [ToDate], [ModificationDate], [ModifiedBy], [PassedBy], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PenalInterestRateAfterExpiry], [UnutilizedInteresttRate], [PenalIRAllLimit]")
            sb.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, e.g. "AccountId" becomes
            ' "@AccountId" on SQL Server. The same call is repeated when parameters are added, so
            ' the names in the text and in the parameter collection match.
            sb.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sb.AppendFormat(",{0}", db.BuildParameterName("FromDate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("InterestRate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("PenalRate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("ToDate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("ModificationDate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("ModifiedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sb.AppendFormat(",{0}", db.BuildParameterName("PenalInterestRateAfterExpiry"))
            sb.AppendFormat(",{0}", db.BuildParameterName("UnutilizedInteresttRate"))
            sb.AppendFormat(",{0}", db.BuildParameterName("PenalIRAllLimit"))
            sb.Append(")")
            ' Sent in the same batch as the insert, so scope_identity() returns the identity
            ' created by this statement in this scope; ExecuteScalar hands it back as the single
            ' result.
            sb.Append(" select scope_identity()")

            ' Wraps the finished text as a text command; it has no parameters yet, and each one is
            ' added below under the name used in the text.
            cmd = db.GetSqlStringCommand(sb.ToString())

            '*** Field Validation

            '*** To Add The Parameter.
            If c_loaninteresthistory.AccountId.HasValue Then
                objValue = c_loaninteresthistory.AccountId
            Else
                objValue = DBNull.Value
            End If
            ' A missing AccountId is sent as DBNull rather than left out, because every
            ' placeholder in the VALUES list needs a matching parameter or the command cannot run.
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.FromDate.HasValue AndAlso c_loaninteresthistory.FromDate.Value <> DateTime.MinValue Then
                ' DateTime.MinValue is treated the same as no value. For example, a FromDate of
                ' 0001-01-01 00:00 is stored as NULL, just like an empty FromDate.
                objValue = c_loaninteresthistory.FromDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.InterestRate.HasValue Then
                ' Decimal fields check only HasValue here, so unlike Update, a Decimal.MinValue
                ' InterestRate is inserted as that number and not mapped to NULL.
                objValue = c_loaninteresthistory.InterestRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalRate.HasValue Then
                objValue = c_loaninteresthistory.PenalRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalRate"), DbType.Decimal, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.ToDate.HasValue AndAlso c_loaninteresthistory.ToDate.Value <> DateTime.MinValue Then
                objValue = c_loaninteresthistory.ToDate
            Else
                objValue = DBNull.Value
            End If
            ' ToDate follows the same rule as FromDate: empty or MinValue becomes NULL; any other
            ' date is stored as given.
            db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModificationDate.HasValue AndAlso c_loaninteresthistory.ModificationDate.Value <> DateTime.MinValue Then
                objValue = c_loaninteresthistory.ModificationDate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ModificationDate"), DbType.DateTime, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModifiedBy.HasValue Then
                ' Int32 fields likewise check only HasValue, so an Int32.MinValue ModifiedBy is
                ' inserted as is; Update is where that value acts as a NULL marker.
                objValue = c_loaninteresthistory.ModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.PassedBy.HasValue Then
                objValue = c_loaninteresthistory.PassedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.Remarks IsNot Nothing Then
                ' Remarks is a reference type, so Nothing becomes NULL while an empty string is
                ' stored as an empty string.
                objValue = c_loaninteresthistory.Remarks
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedBy.HasValue Then
                objValue = c_loaninteresthistory.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedOn.HasValue AndAlso c_loaninteresthistory.CreatedOn.Value <> DateTime.MinValue Then
                objValue = c_loaninteresthistory.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            ' CreatedOn is taken from the object as supplied; nothing in this method fills it in,
            ' so a caller that leaves it empty or at MinValue stores NULL.
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedBy.HasValue Then
                objValue = c_loaninteresthistory.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedOn.HasValue AndAlso c_loaninteresthistory.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = c_loaninteresthistory.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalInterestRateAfterExpiry.HasValue Then
                objValue = c_loaninteresthistory.PenalInterestRateAfterExpiry
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), DbType.Decimal, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.UnutilizedInteresttRate.HasValue Then
                objValue = c_loaninteresthistory.UnutilizedInteresttRate
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInteresttRate"), DbType.Decimal, objValue)

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalIRAllLimit.HasValue Then
                objValue = c_loaninteresthistory.PenalIRAllLimit
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalIRAllLimit"), DbType.Decimal, objValue)

            ' ExecuteScalar returns the first column of the first row, here the scope_identity()
            ' value; CInt turns that numeric result into the Int32 written to the ByRef id.
            Try

                ' Without a transaction the Database opens a connection for this one command; with
                ' one, the command is attached to the caller's transaction and its connection.
                If transaction Is Nothing Then

                    LoanInteresHistoryId = CInt(db.ExecuteScalar(cmd))

                Else

                    ' Running inside the caller's transaction means the row only becomes permanent
                    ' when the caller commits, and the id returned here may refer to a row that is
                    ' later rolled back.
                    LoanInteresHistoryId = CInt(db.ExecuteScalar(cmd, transaction))

                End If

            Catch ex As Exception

                '*** Here You Can Add Your Custom Exception Handling

                '*** Or Remove this try catch block

                Throw ex

            Finally

                '*** When Transaction is not Nothing then Connection Close is Handled By Transaction Property

                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()

            End Try

        End Sub

        ''**************************** Update Data ********************************

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory) As Integer

            ' Passes Nothing as criteria, so the row to change is matched by the object's
            ' LoanInteresHistoryId.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction) As Integer

            ' Key-matched update inside the caller's transaction, default connection.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Key-matched update inside the caller's transaction on a named connection.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal criteria As String) As Integer

            ' With criteria, the where clause comes from the caller and the object's
            ' LoanInteresHistoryId is ignored; every row the condition matches receives the same
            ' set values.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria-based update on a named connection, outside any transaction.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria-based update inside the caller's transaction, default connection.
            Return c_LoanInterestHistoryDalc.Update(c_loaninteresthistory, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Update a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            '*** Create Instance of Database
            Dim db As Database

            '*** If ConnectionStringName is null or empty then we are considering DBName as default ConnectionStringName

            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            ' Collects the SET assignments. Only fields that carry a value on the object are
            ' included, so unset fields keep their current column values instead of being
            ' overwritten with NULL.
            Dim cmdText As New StringBuilder

            '*** Field Validation

            '*** To Add The Parameter.
            If c_loaninteresthistory.AccountId.HasValue Then
                ' A comma goes before every assignment after the first, judged by whether anything
                ' has been appended yet. For example, setting InterestRate and PenalRate yields
                ' "InterestRate = @InterestRate, PenalRate = @PenalRate".
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.FromDate.HasValue Then
                ' Unlike Insert, a FromDate equal to DateTime.MinValue still enters the SET list
                ' here; the parameter pass below turns it into NULL.
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.InterestRate.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalRate.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("PenalRate = {0}", db.BuildParameterName("PenalRate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ToDate.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModificationDate.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("ModificationDate = {0}", db.BuildParameterName("ModificationDate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("ModifiedBy = {0}", db.BuildParameterName("ModifiedBy"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.Remarks IsNot Nothing Then
                ' Remarks is included whenever it is not Nothing, so an empty string overwrites
                ' the column with an empty string, and this method has no way to set Remarks to
                ' NULL.
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalInterestRateAfterExpiry.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("PenalInterestRateAfterExpiry = {0}", db.BuildParameterName("PenalInterestRateAfterExpiry"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.UnutilizedInteresttRate.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("UnutilizedInteresttRate = {0}", db.BuildParameterName("UnutilizedInteresttRate"))
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalIRAllLimit.HasValue Then
                If Not String.IsNullOrEmpty(cmdText.ToString()) Then cmdText.Append(", ")
                cmdText.AppendFormat("PenalIRAllLimit = {0}", db.BuildParameterName("PenalIRAllLimit"))
            End If

            ' With no set field there is no SET list, so the method returns 0 rows affected
            ' without opening a connection or running any SQL.
            If cmdText.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' Default key match. The object's LoanInteresHistoryId is bound to this
                ' placeholder further down, under the same empty-criteria test.
                cmdText.AppendFormat("  where  LoanInteresHistoryId = {0}", db.BuildParameterName("LoanInteresHistoryId"))
            Else
                ' criteria is copied into the SQL text exactly as written and must be a complete
                ' condition over the table's columns, e.g. "AccountId = 7"; no parameters are
                ' added for it.
                cmdText.AppendFormat(" where {0}", criteria)
            End If

            ' The statement prefix is inserted last because the emptiness check above relies on
            ' cmdText holding only assignments. The full text then reads, e.g., "update
            ' c_LoanInterestHistory set InterestRate = @InterestRate  where  LoanInteresHistoryId
            ' = @LoanInteresHistoryId".
            cmdText.Insert(0, "update c_LoanInterestHistory set ")

            '*** Create A SQL String

            '*** You can write SqlString directly in CreateCommand Function

            Dim cmd As DbCommand

            ' Each test in the parameter pass below mirrors the test that wrote the matching SET
            ' assignment, so every placeholder gets exactly one parameter. Changing one pass
            ' without the other leaves a placeholder unbound or adds a parameter the text does not
            ' use.
            cmd = db.GetSqlStringCommand(cmdText.ToString())

            '*** Field Validation

            '*** To Add The Parameter.
            If c_loaninteresthistory.AccountId.HasValue Then
                ' In Update, the type's MinValue is an explicit clear. An AccountId equal to
                ' Int32.MinValue writes NULL to the column, while an AccountId of Nothing leaves
                ' the column untouched.
                If c_loaninteresthistory.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, c_loaninteresthistory.AccountId)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.FromDate.HasValue Then
                ' For dates the marker is DateTime.MinValue, e.g. FromDate = 0001-01-01 sets the
                ' FromDate column to NULL.
                If c_loaninteresthistory.FromDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, c_loaninteresthistory.FromDate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.InterestRate.HasValue Then
                ' Decimal.MinValue clears InterestRate the same way; any other value, including 0,
                ' is written as is.
                If c_loaninteresthistory.InterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, c_loaninteresthistory.InterestRate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalRate.HasValue Then
                If c_loaninteresthistory.PenalRate.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PenalRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PenalRate"), DbType.Decimal, c_loaninteresthistory.PenalRate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ToDate.HasValue Then
                If c_loaninteresthistory.ToDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, c_loaninteresthistory.ToDate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModificationDate.HasValue Then
                If c_loaninteresthistory.ModificationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ModificationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ModificationDate"), DbType.DateTime, c_loaninteresthistory.ModificationDate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.ModifiedBy.HasValue Then
                If c_loaninteresthistory.ModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ModifiedBy"), DbType.Int32, c_loaninteresthistory.ModifiedBy)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PassedBy.HasValue Then
                If c_loaninteresthistory.PassedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PassedBy"), DbType.Int32, c_loaninteresthistory.PassedBy)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.Remarks IsNot Nothing Then
                ' Remarks has no clearing marker; the string is always sent exactly as given.
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, c_loaninteresthistory.Remarks)
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedBy.HasValue Then
                If c_loaninteresthistory.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_loaninteresthistory.CreatedBy)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.CreatedOn.HasValue Then
                If c_loaninteresthistory.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_loaninteresthistory.CreatedOn)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedBy.HasValue Then
                If c_loaninteresthistory.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loaninteresthistory.LastModifiedBy)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.LastModifiedOn.HasValue Then
                If c_loaninteresthistory.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loaninteresthistory.LastModifiedOn)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalInterestRateAfterExpiry.HasValue Then
                If c_loaninteresthistory.PenalInterestRateAfterExpiry.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRateAfterExpiry"), DbType.Decimal, c_loaninteresthistory.PenalInterestRateAfterExpiry)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.UnutilizedInteresttRate.HasValue Then
                If c_loaninteresthistory.UnutilizedInteresttRate.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInteresttRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("UnutilizedInteresttRate"), DbType.Decimal, c_loaninteresthistory.UnutilizedInteresttRate)
                End If
            End If

            '*** To Add The Parameter.
            If c_loaninteresthistory.PenalIRAllLimit.HasValue Then
                If c_loaninteresthistory.PenalIRAllLimit.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("PenalIRAllLimit"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("PenalIRAllLimit"), DbType.Decimal, c_loaninteresthistory.PenalIRAllLimit)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' Bound only on the key path, matching the placeholder that was added to the where
                ' clause only when criteria is empty.
                db.AddInParameter(cmd, db.BuildParameterName("LoanInteresHistoryId"), DbType.Int32, c_loaninteresthistory.LoanInteresHistoryId)
            End If

            Try

                If transaction Is Nothing Then

                    ' Returns the number of rows the statement changed, e.g. 1 for a key match and
                    ' 0 when no row has that id.
                    Return db.ExecuteNonQuery(cmd)

                Else

                    ' Inside a transaction the change stays pending until the caller commits; the
                    ' count returned is the count seen within that transaction.
                    Return db.ExecuteNonQuery(cmd, transaction)

                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Only closes a connection the command holds outside a transaction; a caller's
                ' transaction keeps its connection open until it commits or rolls back.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End Try

        End Function

#Region " Delete Data "

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        Public Shared Function Delete(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory) As Integer

            ' Criteria is Nothing, so the row deleted is the one whose key equals the object's
            ' LoanInteresHistoryId.
            Return c_LoanInterestHistoryDalc.Delete(c_loaninteresthistory, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction) As Integer

            ' Key-matched delete inside the caller's transaction.
            Return c_LoanInterestHistoryDalc.Delete(c_loaninteresthistory, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Key-matched delete inside the caller's transaction on a named connection.
            Return c_LoanInterestHistoryDalc.Delete(c_loaninteresthistory, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="criteria"></param>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' Passes Nothing for the object, so criteria must be non-empty. With an empty
            ' criteria, the full overload reads the key from the Nothing object and a
            ' NullReferenceException follows.
            Return c_LoanInterestHistoryDalc.Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            ' Criteria-based delete on a named connection; the same non-empty requirement applies.
            Return c_LoanInterestHistoryDalc.Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            ' Criteria-based delete inside the caller's transaction; the same non-empty
            ' requirement applies.
            Return c_LoanInterestHistoryDalc.Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Delete a c_LoanInterestHistory object from database.
        ''' </summary>
        ''' <param name="c_loaninteresthistory"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            '*** Create Instance of Database
            Dim db As Database

            '*** If ConnectionStringName is null or empty then we are considering DBName as default ConnectionStringName

            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            '*** Create A SQL String

            '*** You can write SqlString directly in CreateCommand Function

            Dim cmd As DbCommand

            Dim cmdText As New StringBuilder
            ' The statement always starts as a plain delete on the table; the branch below decides
            ' which rows it reaches.
            cmdText.AppendFormat("delete from c_LoanInterestHistory")

            If String.IsNullOrEmpty(criteria) Then
                ' Without criteria, only the row with the object's key is targeted.
                cmdText.AppendFormat(" where LoanInteresHistoryId =  {0}", db.BuildParameterName("LoanInteresHistoryId"))
            Else
                ' With criteria, every matching row is removed and the object, if one was passed,
                ' is not read at all.
                cmdText.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(cmdText.ToString())

            '*** Field Validation

            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is added only when the where clause uses its placeholder; this
                ' is the only place the object is read.
                db.AddInParameter(cmd, db.BuildParameterName("LoanInteresHistoryId"), DbType.Int32, c_loaninteresthistory.LoanInteresHistoryId)
            End If

            Try

                If transaction Is Nothing Then

                    ' ExecuteNonQuery returns the number of rows deleted, 0 when nothing matched.
                    Return db.ExecuteNonQuery(cmd)

                Else

                    Return db.ExecuteNonQuery(cmd, transaction)

                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, the connection is closed here only when no caller
                ' transaction owns it.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End Try

        End Function

#End Region

#Region " Retrieve Data "

        ''' <summary>
        ''' Reads matching rows into new model objects. There is no transaction overload, so reads
        ''' always run outside any caller's transaction.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            '*** Create the sql string
            Dim sql As String = "select * from c_LoanInterestHistory"

            ' Nothing or an empty criteria returns every row. Otherwise the text follows "where"
            ' verbatim, e.g. "AccountId = 7" gives "select * from c_LoanInterestHistory where
            ' AccountId = 7".
            If Not String.IsNullOrEmpty(criteria) Then sql += " where " + criteria

            '*** Create Instance of Database
            Dim db As Database

            '*** If ConnectionStringName is null or empty then we are considering DBName as default ConnectionStringName

            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else

                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If

            Dim reader As IDataReader = Nothing

            Try

                ' select * means every column BuildList reads by name is present in the reader.
                reader = db.ExecuteReader(CommandType.Text, sql)

                ' BuildList reads the whole reader before Return completes, so the Finally block
                ' can close the reader afterwards without losing rows.
                Return BuildList(reader)

            Catch ex As Exception
                Throw ex
            Finally
                ' Runs whether BuildList succeeded or threw; the Nothing check covers a failure
                ' inside ExecuteReader before reader was assigned.
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            End Try

        End Function

        ''' <summary>
        ''' Returns every row from the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            Return c_LoanInterestHistoryDalc.Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Filters by the given criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            Return c_LoanInterestHistoryDalc.Retrieve(criteria, String.Empty)

        End Function

        Public Shared Function RetrieveByKey(ByVal loanintereshistoryid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.c_LoanInterestHistory

            ' The key is formatted into the criteria text, e.g. 42 gives "LoanInteresHistoryId =
            ' 42", and the general Retrieve does the rest.
            Dim _list As List(Of Pelravia.Bank.Model.c_LoanInterestHistory) = c_LoanInterestHistoryDalc.Retrieve(String.Format("LoanInteresHistoryId = {0}", loanintereshistoryid), connectionStringName)

            ' No match yields Nothing rather than an empty object, so callers must test for
            ' Nothing.
            If _list.Count = 0 Then

                Return Nothing

            End If

            ' Only the first row is returned; if the condition matched more than one, the rest are
            ' dropped.
            Return _list(0)

        End Function

        Public Shared Function RetrieveByKey(ByVal loanintereshistoryid As Integer) As Pelravia.Bank.Model.c_LoanInterestHistory

            ' Key lookup on the default connection.
            Return c_LoanInterestHistoryDalc.RetrieveByKey(loanintereshistoryid, String.Empty)


        End Function

#End Region


#End Region

#Region " Friend Function "

        ''' <summary>
        ''' Turns each remaining row of the reader into a new model object, in reader order. It does
        ''' not close the reader, which stays the caller's job.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            Dim _list As New List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            Dim c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory

            '*** Field Validation

            While dataReader.Read()
                c_loaninteresthistory = New Pelravia.Bank.Model.c_LoanInterestHistory

                ' Each column is read by name and copied only when it is not NULL, so a NULL
                ' column leaves the property at the value a new object holds. The CInt, CDate,
                ' CDec and CStr conversions need each stored value to be convertible to the
                ' property's type.
                If Not IsDBNull(dataReader("LoanInteresHistoryId")) Then c_loaninteresthistory.LoanInteresHistoryId = CInt(dataReader("LoanInteresHistoryId"))
                If Not IsDBNull(dataReader("AccountId")) Then c_loaninteresthistory.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("FromDate")) Then c_loaninteresthistory.FromDate = CDate(dataReader("FromDate"))
                If Not IsDBNull(dataReader("InterestRate")) Then c_loaninteresthistory.InterestRate = CDec(dataReader("InterestRate"))
                If Not IsDBNull(dataReader("PenalRate")) Then c_loaninteresthistory.PenalRate = CDec(dataReader("PenalRate"))
                If Not IsDBNull(dataReader("ToDate")) Then c_loaninteresthistory.ToDate = CDate(dataReader("ToDate"))
                If Not IsDBNull(dataReader("ModificationDate")) Then c_loaninteresthistory.ModificationDate = CDate(dataReader("ModificationDate"))
                If Not IsDBNull(dataReader("ModifiedBy")) Then c_loaninteresthistory.ModifiedBy = CInt(dataReader("ModifiedBy"))
                If Not IsDBNull(dataReader("PassedBy")) Then c_loaninteresthistory.PassedBy = CInt(dataReader("PassedBy"))
                If Not IsDBNull(dataReader("Remarks")) Then c_loaninteresthistory.Remarks = CStr(dataReader("Remarks"))
                If Not IsDBNull(dataReader("CreatedBy")) Then c_loaninteresthistory.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then c_loaninteresthistory.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then c_loaninteresthistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then c_loaninteresthistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("PenalInterestRateAfterExpiry")) Then c_loaninteresthistory.PenalInterestRateAfterExpiry = CDec(dataReader("PenalInterestRateAfterExpiry"))
                If Not IsDBNull(dataReader("UnutilizedInteresttRate")) Then c_loaninteresthistory.UnutilizedInteresttRate = CDec(dataReader("UnutilizedInteresttRate"))
                If Not IsDBNull(dataReader("PenalIRAllLimit")) Then c_loaninteresthistory.PenalIRAllLimit = CDec(dataReader("PenalIRAllLimit"))

                ' Adds each object as soon as its row is read, so the list order is the reader's
                ' row order.
                _list.Add(c_loaninteresthistory)
            End While

            Return _list

        End Function

        ''' <summary>
        ''' Maps a DataTable to model objects by reflection: each public property of the model is
        ''' filled from the column with the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)

            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing

            Dim c_loaninteresthistoryList As List(Of Pelravia.Bank.Model.c_LoanInterestHistory) = New List(Of Pelravia.Bank.Model.c_LoanInterestHistory)
            Dim c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory
            c_loaninteresthistory = New Pelravia.Bank.Model.c_LoanInterestHistory

            ' Property metadata is read once from a throwaway instance and reused for every row.
            Dim pi() As PropertyInfo = c_loaninteresthistory.[GetType]().GetProperties()
            Dim dr As DataRow
            Dim i As Integer

            For i = 0 To dt.Rows.Count - 1 Step 1

                dr = dt.Rows(i)

                c_loaninteresthistory = New Pelravia.Bank.Model.c_LoanInterestHistory

                For Each p As PropertyInfo In pi

                    ' Every property name must exist as a column, because DataRow's string indexer
                    ' throws ArgumentException for a missing column name.
                    If (dr(p.Name) Is DBNull.Value) Then
                        ' A NULL column sets the property to Nothing, which for a Nullable
                        ' property means no value.
                        p.SetValue(c_loaninteresthistory, Nothing, Nothing)
                    Else
                        ' The raw column value is set directly, so its runtime type must be
                        ' assignable to the property type. For example, an Int32 column fits an
                        ' Integer? property, but a Decimal column cannot fill one.
                        p.SetValue(c_loaninteresthistory, dr(p.Name), Nothing)
                    End If

                Next

                c_loaninteresthistoryList.Add(c_loaninteresthistory)

            Next

            c_loaninteresthistory = Nothing
            pi = Nothing

            Return c_loaninteresthistoryList

        End Function

        ''' <summary>
        ''' Builds a DataTable whose columns are the model's public properties and whose rows are
        ''' the list items, the reverse of ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_loaninteresthistoryList As List(Of Pelravia.Bank.Model.c_LoanInterestHistory)) As DataTable

            ' An empty list returns Nothing instead of an empty table with columns.
            If c_loaninteresthistoryList.Count = 0 Then Return Nothing

            Dim c_loaninteresthistory As Pelravia.Bank.Model.c_LoanInterestHistory
            ' The column layout comes from the first item's runtime type and is applied to every
            ' item.
            Dim pi() As PropertyInfo = c_loaninteresthistoryList(0).[GetType]().GetProperties()

            Dim dt As DataTable = New DataTable
            For i As Integer = 0 To pi.Length - 1 Step 1
                Dim p As PropertyInfo = pi(i)
                ' DataColumn does not accept a Nullable type, so a generic property type is
                ' reduced to its type argument by parsing its name.
                If p.PropertyType.IsGenericType Then
                    ' Worked example: Nullable(Of Int32) prints as
                    ' "System.Nullable`1[System.Int32]". Substring from "[" gives
                    ' "[System.Int32]", the Replace calls strip the brackets, and
                    ' Type.GetType("System.Int32", False, True) resolves it, returning Nothing
                    ' instead of throwing on failure and ignoring case.
                    dt.Columns.Add(New DataColumn(p.Name, Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
            Next

            Dim dr As DataRow
            For i As Integer = 0 To c_loaninteresthistoryList.Count - 1 Step 1

                c_loaninteresthistory = c_loaninteresthistoryList(i)

                dr = dt.NewRow()

                For Each p As PropertyInfo In pi

                    ' Nothing values, including empty Nullables, become DBNull, since a DataRow
                    ' cell holds DBNull rather than Nothing for missing data.
                    If p.GetValue(c_loaninteresthistory, Nothing) Is Nothing Then
                        dr(p.Name) = DBNull.Value
                    Else
                        dr(p.Name) = p.GetValue(c_loaninteresthistory, Nothing)
                    End If

                Next

                ' Each row is added once all its cells are filled, so the table keeps the list's
                ' order.
                dt.Rows.Add(dr)

            Next

            dr = Nothing
            pi = Nothing

            Return dt

        End Function

#End Region

    End Class
End Namespace
