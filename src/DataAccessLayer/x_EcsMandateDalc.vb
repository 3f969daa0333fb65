#Region "Namespace"
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region


Namespace DataAccessLayer
    ''' <summary>
    ''' Shared-method data access for the x_EcsMandate table. Each operation builds its SQL text and
    ''' resolves a Database from a connection string name. An empty name falls back to
    ''' ConfigManager.ConnectionStringName. The operation then binds values as typed parameters and
    ''' runs the command, either on its own or inside a caller's DbTransaction. Rows read back go
    ''' through BuildList. Two reflection helpers convert between DataTable rows and x_EcsMandate
    ''' objects by matching property names to column names.
    ''' </summary>
    Public Class x_EcsMandateDalc

#Region "Constructor"
        ''' <summary>
        ''' Holds no state. Every member is Shared, so callers use the class name and never need an
        ''' instance.
        ''' </summary>
        Public Sub New()

        End Sub
#End Region

#Region "Methods : public"


#Region "Insert Overloads"

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate)
            ' Forwards to the four-argument overload with no transaction, the default connection
            ' name and a literal 0. The identity produced by the insert is therefore not returned
            ' to this caller.
            Insert(x_ecsmandate, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to insert to.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal connectionStringName As String)
            ' Uses the named connection instead of the default one. It also passes a literal 0 for
            ' the id, so the new identity is discarded here as well.
            Insert(x_ecsmandate, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByRef EcsMandateId As Integer)
            ' Passes EcsMandateId ByRef, so after the call the caller's variable holds the new
            ' row's identity. Any value it held before is ignored and overwritten.
            Insert(x_ecsmandate, Nothing, String.Empty, EcsMandateId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to insert to.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal connectionStringName As String, ByRef EcsMandateId As Integer)
            ' Same as the identity-returning overload above, but the Database is resolved from
            ' connectionStringName rather than from the configured default.
            Insert(x_ecsmandate, Nothing, connectionStringName, EcsMandateId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction, ByRef EcsMandateId As Integer)
            ' Runs inside the caller's transaction on the default connection name and hands the
            ' new identity back through EcsMandateId. The row only becomes permanent once the
            ' caller commits that transaction.
            Insert(x_ecsmandate, transaction, String.Empty, EcsMandateId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to insert to.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Transaction and named connection, with a literal 0 for the id, so the generated
            ' identity is not reported back.
            Insert(x_ecsmandate, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction)
            ' Transaction on the default connection, again with a literal 0, so the caller gets no
            ' identity from this overload.
            Insert(x_ecsmandate, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' Inserts a record into the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to insert to.</param>
        Public Overloads Shared Sub Insert(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EcsMandateId As Integer)
            ' Database selection used by every method here. An empty or Nothing name means the
            ' configured default. Any other value must be a connection string name known to the
            ' Enterprise Library configuration, or CreateDatabase fails before any SQL is built.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlQuery As New StringBuilder

            ' The column list and the placeholder list below are matched by position: the nth
            ' column receives the nth placeholder. Adding, removing or reordering a column means
            ' changing both lists and the parameter block in step. EcsMandateId is not listed; its
            ' value is read back from the database instead.
            sqlQuery.Append("insert into x_EcsMandate(")
            sqlQuery.Append("[IsDebitCredit], [TransactionDate], [AccountId], [OrgElementId], [EcsTypeId], [EcsCompanyId], [FromDate], [ToDate], [ExecutionDay], [Frequency], [EcsAmount], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [BankListId], [BranchListId], [AccountUserNo], [SequenceNo]")
            sqlQuery.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
            ' "IsDebitCredit" becomes @IsDebitCredit. The same call names the parameter when it is
            ' added, which keeps the placeholder text and the parameter name identical.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("IsDebitCredit"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EcsTypeId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EcsCompanyId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ExecutionDay"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Frequency"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EcsAmount"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("BankListId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("BranchListId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountUserNo"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SequenceNo"))
            sqlQuery.Append(")")
            ' Appended to the same batch so that ExecuteScalar returns the identity generated by
            ' this INSERT in this scope. The INSERT yields no result set, so the scalar that comes
            ' back is the value of this select.
            sqlQuery.Append(" select scope_identity()")

            command = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Reused for every column. Each block below assigns it before AddInParameter reads it,
            ' so no value carries over from one column to the next.
            Dim paramValue As Object

            ' Every column is sent even when the object leaves it unset. A Nothing property
            ' becomes DBNull.Value, which writes NULL into that column.
            If x_ecsmandate.IsDebitCredit IsNot Nothing Then
                paramValue = x_ecsmandate.IsDebitCredit
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("IsDebitCredit"), DbType.Int32, paramValue)

            ' Date columns also treat DateTime.MinValue as unset and write NULL. A year-one date
            ' lies outside the range of the SQL Server datetime type, so passing it through would
            ' make the insert fail.
            If x_ecsmandate.TransactionDate IsNot Nothing AndAlso x_ecsmandate.TransactionDate.Value <> DateTime.MinValue Then
                paramValue = x_ecsmandate.TransactionDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("TransactionDate"), DbType.DateTime, paramValue)

            If x_ecsmandate.AccountId IsNot Nothing Then
                paramValue = x_ecsmandate.AccountId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)

            If x_ecsmandate.OrgElementId IsNot Nothing Then
                paramValue = x_ecsmandate.OrgElementId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)

            If x_ecsmandate.EcsTypeId IsNot Nothing Then
                paramValue = x_ecsmandate.EcsTypeId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("EcsTypeId"), DbType.Int32, paramValue)

            If x_ecsmandate.EcsCompanyId IsNot Nothing Then
                paramValue = x_ecsmandate.EcsCompanyId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("EcsCompanyId"), DbType.Int32, paramValue)

            If x_ecsmandate.FromDate IsNot Nothing AndAlso x_ecsmandate.FromDate.Value <> DateTime.MinValue Then
                paramValue = x_ecsmandate.FromDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, paramValue)

            If x_ecsmandate.ToDate IsNot Nothing AndAlso x_ecsmandate.ToDate.Value <> DateTime.MinValue Then
                paramValue = x_ecsmandate.ToDate
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, paramValue)

            If x_ecsmandate.ExecutionDay IsNot Nothing Then
                paramValue = x_ecsmandate.ExecutionDay
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("ExecutionDay"), DbType.Int32, paramValue)

            If x_ecsmandate.Frequency IsNot Nothing Then
                paramValue = x_ecsmandate.Frequency
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Frequency"), DbType.Int32, paramValue)

            ' EcsAmount is bound as DbType.Decimal. Numeric columns in Insert are only tested for
            ' Nothing, so any other value is written exactly as the object holds it.
            If x_ecsmandate.EcsAmount IsNot Nothing Then
                paramValue = x_ecsmandate.EcsAmount
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("EcsAmount"), DbType.Decimal, paramValue)

            ' Strings are checked only for Nothing. An empty Remarks is stored as an empty string,
            ' not as NULL; the same holds for AccountUserNo and SequenceNo below.
            If x_ecsmandate.Remarks IsNot Nothing Then
                paramValue = x_ecsmandate.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            If x_ecsmandate.EnteredBy IsNot Nothing Then
                paramValue = x_ecsmandate.EnteredBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

            If x_ecsmandate.CreatedBy IsNot Nothing Then
                paramValue = x_ecsmandate.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If x_ecsmandate.CreatedOn IsNot Nothing AndAlso x_ecsmandate.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = x_ecsmandate.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If x_ecsmandate.LastModifiedBy IsNot Nothing Then
                paramValue = x_ecsmandate.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If x_ecsmandate.LastModifiedOn IsNot Nothing AndAlso x_ecsmandate.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = x_ecsmandate.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            If x_ecsmandate.BankListId IsNot Nothing Then
                paramValue = x_ecsmandate.BankListId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("BankListId"), DbType.Int32, paramValue)

            If x_ecsmandate.BranchListId IsNot Nothing Then
                paramValue = x_ecsmandate.BranchListId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("BranchListId"), DbType.Int32, paramValue)

            If x_ecsmandate.AccountUserNo IsNot Nothing Then
                paramValue = x_ecsmandate.AccountUserNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("AccountUserNo"), DbType.String, paramValue)

            If x_ecsmandate.SequenceNo IsNot Nothing Then
                paramValue = x_ecsmandate.SequenceNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("SequenceNo"), DbType.String, paramValue)

            ' With no transaction, the Database object runs the command on a connection it obtains
            ' itself. With one, the command joins the transaction's connection, and the caller
            ' stays responsible for commit or rollback.
            Try
                If transaction Is Nothing Then
                    ' scope_identity() comes back as a numeric value, and CInt converts it to
                    ' Integer. If the insert throws, the assignment never happens and EcsMandateId
                    ' keeps the value it held on entry.
                    EcsMandateId = CInt(db.ExecuteScalar(command))
                Else
                    EcsMandateId = CInt(db.ExecuteScalar(command, transaction))
                End If

            Catch ex As Exception
                ' Passes the failure on to the caller. Nothing is rolled back here; that is left
                ' to whoever owns the transaction.
                Throw ex
            Finally
                ' The connection is closed only when this method ran without a transaction. A
                ' connection belonging to the caller's transaction must stay open for the rest of
                ' that unit of work.
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region


#Region " Update Overloads "

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate) As Integer
            ' Updates by key on the default connection. With no criteria, the where clause
            ' compares against x_ecsmandate.EcsMandateId. The return value is the number of rows
            ' the statement affected.
            Return Update(x_ecsmandate, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction. The change is only kept if that
            ' transaction commits.
            Return Update(x_ecsmandate, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to update. </param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based update inside the caller's transaction, resolving the Database from the
            ' given connection string name.
            Return Update(x_ecsmandate, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal criteria As String) As Integer
            ' With criteria, every row matching the predicate receives the same new values, and
            ' EcsMandateId on the object is neither read nor bound.
            Return Update(x_ecsmandate, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to update. </param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            ' Criteria-based update against the named connection; the returned count can be any
            ' number of rows.
            Return Update(x_ecsmandate, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update run inside the caller's transaction on the default connection.
            Return Update(x_ecsmandate, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the x_EcsMandate table.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to update. </param>
        Public Overloads Shared Function Update(ByVal x_ecsmandate As x_EcsMandate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand

            ' The SET list is built first, without the leading "update ... set". That way its
            ' length alone shows whether any column was chosen.
            Dim sqlQuery As New StringBuilder

            ' Only properties that are not Nothing take part. Nothing means leave the column
            ' unchanged, so a caller can change a few columns by filling just those properties. A
            ' comma is put in front of every assignment after the first.
            If x_ecsmandate.IsDebitCredit IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("IsDebitCredit = {0}", db.BuildParameterName("IsDebitCredit"))
            End If

            ' A TransactionDate of DateTime.MinValue still counts as present here. The parameter
            ' block below turns it into NULL, so MinValue means clear the column while Nothing
            ' means keep it. The other date columns follow the same pattern.
            If x_ecsmandate.TransactionDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
            End If

            If x_ecsmandate.AccountId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_ecsmandate.OrgElementId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If x_ecsmandate.EcsTypeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EcsTypeId = {0}", db.BuildParameterName("EcsTypeId"))
            End If

            If x_ecsmandate.EcsCompanyId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EcsCompanyId = {0}", db.BuildParameterName("EcsCompanyId"))
            End If

            If x_ecsmandate.FromDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If

            If x_ecsmandate.ToDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If

            If x_ecsmandate.ExecutionDay IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ExecutionDay = {0}", db.BuildParameterName("ExecutionDay"))
            End If

            If x_ecsmandate.Frequency IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Frequency = {0}", db.BuildParameterName("Frequency"))
            End If

            If x_ecsmandate.EcsAmount IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EcsAmount = {0}", db.BuildParameterName("EcsAmount"))
            End If

            ' Remarks is included whenever it is not Nothing. An empty string therefore overwrites
            ' the stored text with an empty string.
            If x_ecsmandate.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If x_ecsmandate.EnteredBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If

            If x_ecsmandate.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_ecsmandate.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_ecsmandate.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_ecsmandate.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_ecsmandate.BankListId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
            End If

            If x_ecsmandate.BranchListId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
            End If

            If x_ecsmandate.AccountUserNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AccountUserNo = {0}", db.BuildParameterName("AccountUserNo"))
            End If

            If x_ecsmandate.SequenceNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SequenceNo = {0}", db.BuildParameterName("SequenceNo"))
            End If

            ' No property was set, so there is nothing to change, and the method returns without
            ' touching the database. The caller sees the same 0 as for an update that matched no
            ' rows.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Worked example: with only EcsAmount and Remarks set and an empty criteria on SQL
            ' Server, the text becomes "update x_EcsMandate set EcsAmount = @EcsAmount, Remarks =
            ' @Remarks  where  EcsMandateId = @EcsMandateId".
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  EcsMandateId = {0}", db.BuildParameterName("EcsMandateId"))
            Else
                ' The criteria string is placed verbatim after where. It must be a complete
                ' predicate written in the table's column names, for example "AccountId = 12", and
                ' no parameter is added for it.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' Prepended only now, after the length check above, which needed to see the SET list
            ' on its own.
            sqlQuery.Insert(0, "update x_EcsMandate set ")
            command = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each parameter block repeats its clause's Nothing test, so the command carries
            ' exactly one parameter per placeholder. Adding a column means adding both the clause
            ' and the parameter.
            If x_ecsmandate.IsDebitCredit IsNot Nothing Then

                ' Int32.MinValue is the marker for "set this column to NULL": it is replaced by
                ' DBNull.Value, and any other value is written as is. For example, IsDebitCredit =
                ' Int32.MinValue leaves IsDebitCredit NULL in the row.
                If x_ecsmandate.IsDebitCredit.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("IsDebitCredit"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("IsDebitCredit"), DbType.Int32, x_ecsmandate.IsDebitCredit)

                End If

            End If

            If x_ecsmandate.TransactionDate IsNot Nothing Then

                If x_ecsmandate.TransactionDate.Value = DateTime.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_ecsmandate.TransactionDate)

                End If

            End If

            If x_ecsmandate.AccountId IsNot Nothing Then

                If x_ecsmandate.AccountId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("AccountId"), DbType.Int32, x_ecsmandate.AccountId)

                End If

            End If

            If x_ecsmandate.OrgElementId IsNot Nothing Then

                If x_ecsmandate.OrgElementId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("OrgElementId"), DbType.Int32, x_ecsmandate.OrgElementId)

                End If

            End If

            If x_ecsmandate.EcsTypeId IsNot Nothing Then

                If x_ecsmandate.EcsTypeId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("EcsTypeId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("EcsTypeId"), DbType.Int32, x_ecsmandate.EcsTypeId)

                End If

            End If

            If x_ecsmandate.EcsCompanyId IsNot Nothing Then

                If x_ecsmandate.EcsCompanyId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("EcsCompanyId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("EcsCompanyId"), DbType.Int32, x_ecsmandate.EcsCompanyId)

                End If

            End If

            If x_ecsmandate.FromDate IsNot Nothing Then

                If x_ecsmandate.FromDate.Value = DateTime.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("FromDate"), DbType.DateTime, x_ecsmandate.FromDate)

                End If

            End If

            If x_ecsmandate.ToDate IsNot Nothing Then

                If x_ecsmandate.ToDate.Value = DateTime.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("ToDate"), DbType.DateTime, x_ecsmandate.ToDate)

                End If

            End If

            If x_ecsmandate.ExecutionDay IsNot Nothing Then

                If x_ecsmandate.ExecutionDay.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("ExecutionDay"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("ExecutionDay"), DbType.Int32, x_ecsmandate.ExecutionDay)

                End If

            End If

            If x_ecsmandate.Frequency IsNot Nothing Then

                If x_ecsmandate.Frequency.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("Frequency"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("Frequency"), DbType.Int32, x_ecsmandate.Frequency)

                End If

            End If

            If x_ecsmandate.EcsAmount IsNot Nothing Then

                ' Decimal.MinValue plays the same role for EcsAmount: it writes NULL instead of
                ' the number.
                If x_ecsmandate.EcsAmount.Value = Decimal.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("EcsAmount"), DbType.Decimal, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("EcsAmount"), DbType.Decimal, x_ecsmandate.EcsAmount)

                End If

            End If

            ' String columns have no NULL marker in Update. Once they are not Nothing they are
            ' written as given, so this method can change a stored Remarks but cannot set it back
            ' to NULL.
            If x_ecsmandate.Remarks IsNot Nothing Then

                db.AddInParameter(command, db.BuildParameterName("Remarks"), DbType.String, x_ecsmandate.Remarks)

            End If

            If x_ecsmandate.EnteredBy IsNot Nothing Then

                If x_ecsmandate.EnteredBy.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("EnteredBy"), DbType.Int32, x_ecsmandate.EnteredBy)

                End If

            End If

            If x_ecsmandate.CreatedBy IsNot Nothing Then

                If x_ecsmandate.CreatedBy.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ecsmandate.CreatedBy)

                End If

            End If

            If x_ecsmandate.CreatedOn IsNot Nothing Then

                If x_ecsmandate.CreatedOn.Value = DateTime.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ecsmandate.CreatedOn)

                End If

            End If

            If x_ecsmandate.LastModifiedBy IsNot Nothing Then

                If x_ecsmandate.LastModifiedBy.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ecsmandate.LastModifiedBy)

                End If

            End If

            If x_ecsmandate.LastModifiedOn IsNot Nothing Then

                If x_ecsmandate.LastModifiedOn.Value = DateTime.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ecsmandate.LastModifiedOn)

                End If

            End If

            If x_ecsmandate.BankListId IsNot Nothing Then

                If x_ecsmandate.BankListId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("BankListId"), DbType.Int32, x_ecsmandate.BankListId)

                End If

            End If

            If x_ecsmandate.BranchListId IsNot Nothing Then

                If x_ecsmandate.BranchListId.Value = Int32.MinValue Then

                    db.AddInParameter(command, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)

                Else

                    db.AddInParameter(command, db.BuildParameterName("BranchListId"), DbType.Int32, x_ecsmandate.BranchListId)

                End If

            End If

            If x_ecsmandate.AccountUserNo IsNot Nothing Then

                db.AddInParameter(command, db.BuildParameterName("AccountUserNo"), DbType.String, x_ecsmandate.AccountUserNo)

            End If

            If x_ecsmandate.SequenceNo IsNot Nothing Then

                db.AddInParameter(command, db.BuildParameterName("SequenceNo"), DbType.String, x_ecsmandate.SequenceNo)

            End If

            ' The key parameter is added under the same condition that put EcsMandateId into the
            ' where clause. When criteria is present there is no placeholder for it, so it is left
            ' out.
            If String.IsNullOrEmpty(criteria) Then

                db.AddInParameter(command, db.BuildParameterName("EcsMandateId"), DbType.Int32, x_ecsmandate.EcsMandateId)

            End If

            ' Returns the rows-affected count from ExecuteNonQuery. With criteria this can be any
            ' number, including 0 when nothing matched.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                ' As in Insert, only a connection this call opened for itself is closed; a
                ' transaction's connection is left to its owner.
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If

            End Try

        End Function
#End Region

#Region " Delete Overloads "

        ''' <summary>
        ''' Deletes a record from the x_EcsMandate table by its primary key.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal x_ecsmandate As x_EcsMandate) As Integer
            ' Deletes the row whose EcsMandateId equals the object's. No other property of the
            ' object is read.
            Return Delete(x_ecsmandate, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the x_EcsMandate table by its primary key.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Function Delete(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction) As Integer
            ' Key-based delete inside the caller's transaction. The row only disappears for good
            ' once that transaction commits.
            Return Delete(x_ecsmandate, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the x_EcsMandate table by its primary key.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to delete. </param>
        Public Overloads Shared Function Delete(ByVal x_ecsmandate As x_EcsMandate, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_ecsmandate, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the x_EcsMandate table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria used to delete data from the x_EcsMandate table.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            ' Passes Nothing for the object, so criteria must be non-empty here. An empty criteria
            ' would take the key path, which reads EcsMandateId from that object.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the x_EcsMandate table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria used to delete data from the x_EcsMandate table.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to delete. </param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records from the x_EcsMandate table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria used to delete data from the x_EcsMandate table.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction on the default connection.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the x_EcsMandate table by primary key or by criteria.
        ''' </summary>
        ''' <param name="x_ecsmandate">x_EcsMandate object.</param>
        ''' <param name="criteria">The criteria used to delete data from the x_EcsMandate table.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to delete. </param>
        Public Overloads Shared Function Delete(ByVal x_ecsmandate As x_EcsMandate, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Deletes by key when criteria is empty, otherwise every row matching the predicate.
            ' Returns the number of rows removed.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlQuery As New StringBuilder

            ' A where clause is always appended after this, either the key comparison or the
            ' caller's predicate.
            sqlQuery.AppendFormat("delete from x_EcsMandate")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where EcsMandateId =  {0}", db.BuildParameterName("EcsMandateId"))
            Else
                ' The criteria text goes in verbatim, exactly as in Update, so it must be a full
                ' SQL predicate.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            command = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Same test as the clause above, so the key parameter exists only when its placeholder
            ' does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("EcsMandateId"), DbType.Int32, x_ecsmandate.EcsMandateId)
            End If

            ' Without a transaction the delete commits on its own; with one it waits for the
            ' caller's commit or rollback.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If

            Catch ex As Exception

                Throw ex

            Finally

                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If

            End Try

        End Function
#End Region

#Region " Retrieve Overloads "


        ''' <summary>
        ''' Retrieves a list of x_EcsMandate objects.
        ''' </summary>
        ''' <returns>A list of x_EcsMandate objects.</returns>
        Public Overloads Shared Function Retrieve() As List(Of x_EcsMandate)

            ' An empty criteria leaves the where clause off, so this returns every row in the
            ' table from the default connection.
            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Retrieves a list of x_EcsMandate objects.
        ''' </summary>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        ''' <returns>A list of x_EcsMandate objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of x_EcsMandate)

            Return Retrieve(criteria, String.Empty)

        End Function
        ''' <summary>
        ''' Retrieves a list of x_EcsMandate objects.
        ''' </summary>
        ''' <param name="criteria">A valid SQL filter criteria.</param>
        ''' <param name="connectionStringName">Connection string name used to connect to the x_EcsMandate that you want to list. </param>
        ''' <returns>A list of x_EcsMandate objects.</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EcsMandate)

            ' select * is what BuildList depends on, since it reads each column by name. A
            ' narrower select would still have to return every column BuildList reads.
            Dim sqlQuery As String = "select * from x_EcsMandate"

            If Not String.IsNullOrEmpty(criteria) Then
                ' Concatenated verbatim, as in Update and Delete, so criteria is a ready SQL
                ' predicate such as "AccountId = 12 and Frequency = 1".
                sqlQuery += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' CommandType.Text runs the string as it is, with no parameters bound. No
                ' transaction is used, so the read happens outside any unit of work the caller may
                ' have open.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

                ' The whole list is built before Return hands it back, and the Finally block
                ' closes the reader afterwards. The result therefore never depends on the reader
                ' staying open.
                Return x_EcsMandateDalc.BuildList(dataReader)

            Catch ex As Exception

                Throw ex

            Finally

                ' dataReader is still Nothing if ExecuteReader itself threw, hence the check
                ' before closing.
                If Not (dataReader Is Nothing) Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If

            End Try

        End Function
        ''' <summary>
        ''' Retrieves a single x_EcsMandate object.
        ''' </summary>
        ''' <returns>A single x_EcsMandate object.</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal ecsmandateid As Int32, ByVal connectionStringName As String) As x_EcsMandate
            ' The key is formatted into the criteria text, so 42 gives "EcsMandateId = 42". Being
            ' an Int32, it can only produce a number there.
            Dim listOfx_EcsMandate As List(Of x_EcsMandate) = Retrieve(String.Format("EcsMandateId = {0}", ecsmandateid), connectionStringName)
            ' No match returns Nothing rather than an empty object. If more than one row matches,
            ' only the first one read is returned.
            If listOfx_EcsMandate.Count = 0 Then
                Return Nothing
            Else
                Return listOfx_EcsMandate.Item(0)
            End If

        End Function

        ''' <summary>
        ''' Key lookup on the default connection, with the same Nothing-when-missing result.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal ecsmandateid As Int32) As x_EcsMandate
            Return RetrieveByKey(ecsmandateid, String.Empty)

        End Function
#End Region

#Region " Conversion "

        ''' <summary>
        ''' Converts the rows of a data table into a list of x_EcsMandate objects.
        ''' </summary>
        ''' <param name="dt">Data table whose columns are named after the x_EcsMandate properties.</param>
        ''' <returns>A list of x_EcsMandate objects, or Nothing if the table has no rows.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EcsMandate)
            Dim row As DataRow
            Dim rowIndex As Integer
            Dim properties As PropertyInfo()

            ' An empty table gives Nothing, not an empty list as Retrieve does, so callers must
            ' test for Nothing before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim listOfx_EcsMandate As New List(Of x_EcsMandate)
                Dim ecsMandate As x_EcsMandate = New x_EcsMandate
                ' The property list is read once from a throwaway instance and reused for every
                ' row. Each property name must exist as a column in dt, or the row indexer throws.
                properties = ecsMandate.GetType().GetProperties()

                For rowIndex = 0 To dt.Rows.Count - 1
                    row = dt.Rows(rowIndex)
                    ' A fresh object per row, so no values carry over from the previous row.
                    ecsMandate = New x_EcsMandate
                    For Each prop As PropertyInfo In properties
                        ' DBNull maps to Nothing, so nullable properties come out unset. Any other
                        ' value is assigned as the boxed cell value, so the column's data type
                        ' must be assignable to the property type, for example an Int32 column to
                        ' an Integer or Nullable(Of Integer) property.
                        If row(prop.Name) Is DBNull.Value Then
                            prop.SetValue(ecsMandate, Nothing, Nothing)
                        Else
                            prop.SetValue(ecsMandate, row(prop.Name), Nothing)
                        End If
                    Next
                    listOfx_EcsMandate.Add(ecsMandate)
                Next

                ecsMandate = Nothing
                properties = Nothing
                Return listOfx_EcsMandate
            End If

        End Function

        ''' <summary>
        ''' Converts a list of x_EcsMandate objects into a data table.
        ''' </summary>
        ''' <param name="x_ecsmandateList">A list of x_EcsMandate objects.</param>
        ''' <returns>A data table with one column per property, or Nothing if the list is empty.</returns>
        Public Shared Function ToDataTable(ByVal x_ecsmandateList As List(Of x_EcsMandate)) As DataTable
            Dim row As DataRow
            Dim table As DataTable
            Dim index As Integer
            Dim properties As PropertyInfo()

            ' An empty list returns Nothing. Otherwise the column layout comes from the runtime
            ' type of the first element.
            If x_ecsmandateList.Count = 0 Then
                Return Nothing
            Else
                properties = x_ecsmandateList(0).GetType().GetProperties()
                table = New DataTable
                Dim ecsMandate As x_EcsMandate

                For index = 0 To properties.Length - 1
                    Dim prop As PropertyInfo = properties(index)
                    ' DataColumn does not accept Nullable(Of T), so the inner type is recovered
                    ' from the type name. Example: "System.Nullable`1[System.Int32]" is cut at "["
                    ' to "[System.Int32]". The brackets are then removed to give "System.Int32",
                    ' which Type.GetType resolves case-insensitively without throwing.
                    If prop.PropertyType.IsGenericType Then
                        table.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic property types such as String are used directly as the
                        ' column type.
                        table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next

                For index = 0 To x_ecsmandateList.Count - 1
                    ecsMandate = x_ecsmandateList(index)
                    row = table.NewRow()
                    For Each prop As PropertyInfo In properties
                        ' Nothing is stored as DBNull.Value, the DataTable form of a missing
                        ' value. For a Nullable property, GetValue returns the inner value when
                        ' one is present, which matches the unwrapped column type chosen above.
                        If prop.GetValue(ecsMandate, Nothing) Is Nothing Then
                            row(prop.Name) = DBNull.Value
                        Else
                            row(prop.Name) = prop.GetValue(ecsMandate, Nothing)
                        End If
                    Next
                    ' The row joins the table only after every column is filled, so a failed
                    ' conversion leaves no partial row behind.
                    table.Rows.Add(row)
                Next

                row = Nothing
                properties = Nothing
                Return table
            End If

        End Function
#End Region

#End Region

#Region "Methods : private"

#Region "BuildList overloads"

        ''' <summary>
        ''' Builds a list of x_EcsMandate objects.
        ''' </summary>
        ''' <param name="dataReader">DataReader object.</param>
        ''' <returns>A list of x_EcsMandate objects.</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_EcsMandate)

            ' Reads forward until Read returns False and always returns a list, which is empty
            ' when there are no rows.
            Dim listOfx_EcsMandate As New List(Of x_EcsMandate)
            Dim ecsMandate As x_EcsMandate

            While dataReader.Read
                ecsMandate = New x_EcsMandate

                ' Each column is read by name, so the result set must contain every column listed
                ' here or the indexer throws. A DBNull column leaves the property at the value a
                ' new object starts with.
                If Not IsDBNull(dataReader("EcsMandateId")) Then ecsMandate.EcsMandateId = CInt(dataReader("EcsMandateId"))
                ' CInt, CDate, CDec and CStr convert from the provider's value types. A stored
                ' value that cannot convert raises InvalidCastException and stops the whole read.
                If Not IsDBNull(dataReader("IsDebitCredit")) Then ecsMandate.IsDebitCredit = CInt(dataReader("IsDebitCredit"))
                If Not IsDBNull(dataReader("TransactionDate")) Then ecsMandate.TransactionDate = CDate(dataReader("TransactionDate"))
                If Not IsDBNull(dataReader("AccountId")) Then ecsMandate.AccountId = CInt(dataReader("AccountId"))
                If Not IsDBNull(dataReader("OrgElementId")) Then ecsMandate.OrgElementId = CInt(dataReader("OrgElementId"))
                If Not IsDBNull(dataReader("EcsTypeId")) Then ecsMandate.EcsTypeId = CInt(dataReader("EcsTypeId"))
                If Not IsDBNull(dataReader("EcsCompanyId")) Then ecsMandate.EcsCompanyId = CInt(dataReader("EcsCompanyId"))
                If Not IsDBNull(dataReader("FromDate")) Then ecsMandate.FromDate = CDate(dataReader("FromDate"))
                If Not IsDBNull(dataReader("ToDate")) Then ecsMandate.ToDate = CDate(dataReader("ToDate"))
                If Not IsDBNull(dataReader("ExecutionDay")) Then ecsMandate.ExecutionDay = CInt(dataReader("ExecutionDay"))
                If Not IsDBNull(dataReader("Frequency")) Then ecsMandate.Frequency = CInt(dataReader("Frequency"))
                If Not IsDBNull(dataReader("EcsAmount")) Then ecsMandate.EcsAmount = CDec(dataReader("EcsAmount"))
                If Not IsDBNull(dataReader("Remarks")) Then ecsMandate.Remarks = CStr(dataReader("Remarks"))
                If Not IsDBNull(dataReader("EnteredBy")) Then ecsMandate.EnteredBy = CInt(dataReader("EnteredBy"))
                If Not IsDBNull(dataReader("CreatedBy")) Then ecsMandate.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then ecsMandate.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then ecsMandate.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then ecsMandate.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not IsDBNull(dataReader("BankListId")) Then ecsMandate.BankListId = CInt(dataReader("BankListId"))
                If Not IsDBNull(dataReader("BranchListId")) Then ecsMandate.BranchListId = CInt(dataReader("BranchListId"))
                If Not IsDBNull(dataReader("AccountUserNo")) Then ecsMandate.AccountUserNo = CStr(dataReader("AccountUserNo"))
                If Not IsDBNull(dataReader("SequenceNo")) Then ecsMandate.SequenceNo = CStr(dataReader("SequenceNo"))

                ' Rows are added in the order the reader returns them; no ordering is imposed
                ' beyond what the query's criteria produce.
                listOfx_EcsMandate.Add(ecsMandate)

            End While

            Return listOfx_EcsMandate

        End Function
#End Region

#End Region

    End Class

End Namespace
