Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.DateTime
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Maps LCClaim objects to rows of the LCClaim table and back, issuing parameterised SQL through
''' the Enterprise Library Database abstraction. Every Insert, Update, Delete and Retrieve overload
''' fills in defaults and forwards to one full overload per operation; that overload resolves the
''' database, builds the SQL text, binds parameters and runs the command. Null properties become
''' DBNull on the way in, and DBNull columns leave properties unset on the way out. A
''' caller-supplied transaction shares its connection with the caller, who must commit or roll back;
''' otherwise each call opens and closes its own connection. ToListOfObjects and ToDataTable convert
''' between lists and DataTables by matching property names to column names.
''' </summary>
Public Class LCClaimDalc

#Region "Insert Method"
'-----------------------------------------------------------------
'           INSERT METHOD
'-----------------------------------------------------------------
    Public Shared Sub Insert(ByVal lcclaim As LCClaim)
        ' The generated key is written into this local and then dropped, so callers that need the
        ' new LCClaimId must use an overload with a ByRef LCClaimId parameter.
        Dim LCClaimId As Integer = 0
        LCClaimDalc.Insert(lcclaim, Nothing, String.Empty, LCClaimId)
    End Sub
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal connectionStringName As String)
        Dim LCClaimId As Integer = 0
        LCClaimDalc.Insert(lcclaim, Nothing, connectionStringName, LCClaimId)
    End Sub
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByRef LCClaimId As Integer)
        LCClaimDalc.Insert(lcclaim, Nothing, String.Empty, LCClaimId)
    End Sub
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal connectionStringName As String, ByRef LCClaimId As Integer)
        LCClaimDalc.Insert(lcclaim, Nothing, connectionStringName, LCClaimId)
    End Sub
    ''' <summary>
    ''' Passing a DbTransaction runs the insert on that transaction's connection, so it commits or
    ''' rolls back together with the caller's other work.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction, ByRef LCClaimId As Integer)
        LCClaimDalc.Insert(lcclaim, transaction, String.Empty, LCClaimId)
    End Sub

    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim LCClaimId As Integer = 0
        LCClaimDalc.Insert(lcclaim, transaction, connectionStringName, LCClaimId)
    End Sub
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction)
        Dim LCClaimId As Integer = 0
        LCClaimDalc.Insert(lcclaim, transaction, String.Empty, LCClaimId)
    End Sub
    ''' <summary>
    ''' An empty or Nothing connectionStringName falls back to ConfigManager.ConnectionStringName.
    ''' Every property of lcclaim is bound, null or not, so the row is written in full. LCClaimId
    ''' receives the identity value the database generated for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LCClaimId As Integer)
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim objectValue As Object

        Dim sqlCommand As New StringBuilder
        ' The bracketed column list and the placeholders that follow must stay in the same order
        ' and count; the database pairs them by position, not by name.
        sqlCommand.Append("insert into LCClaim(")

        sqlCommand.Append("[LCApplicationId], [Amount], [ReferenceNo], [ModeOfPayment], [AccountNumber], [DDChequeNo], [Date], [ValidUpTo], [Remarks], [EnteredBy], [PassFlag], [AuthorizedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ScrollId]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (on SQL Server, "@"), so the
        ' placeholder text matches the names given to AddInParameter further down.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LCApplicationId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Amount"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ReferenceNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ModeOfPayment"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AccountNumber"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("DDChequeNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Date"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ValidUpTo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("PassFlag"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("AuthorizedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ScrollId"))
        sqlCommand.Append(")")

        ' The insert and "select scope_identity()" are sent as one batch, so ExecuteScalar returns
        ' the identity produced by this insert in this scope rather than one produced by a trigger
        ' or by another session.
        sqlCommand.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each property is tested for Nothing and sent as DBNull in that case. Unlike Update,
        ' Insert sends an integer or decimal property set to its MinValue unchanged; only date
        ' properties treat MinValue as null.
        If lcclaim.LCApplicationId Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.LCApplicationId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, objectValue)

        If lcclaim.Amount Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.Amount
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, objectValue)

        If lcclaim.ReferenceNo Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.ReferenceNo
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), DbType.String, objectValue)

        If lcclaim.ModeOfPayment Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.ModeOfPayment
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ModeOfPayment"), DbType.String, objectValue)

        If lcclaim.AccountNumber Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.AccountNumber
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), DbType.Int32, objectValue)

        If lcclaim.DDChequeNo Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.DDChequeNo
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DDChequeNo"), DbType.Int32, objectValue)

        ' DateTime.MinValue counts as "no date" as well as Nothing, so both store NULL. For
        ' example, a Date that was never assigned and still holds MinValue becomes NULL, not year
        ' 1.
        If lcclaim.Date Is Nothing OrElse lcclaim.Date.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.Date
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Date"), DbType.DateTime, objectValue)

        If lcclaim.ValidUpTo Is Nothing OrElse lcclaim.ValidUpTo.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.ValidUpTo
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, objectValue)

        If lcclaim.Remarks Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.Remarks
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, objectValue)

        If lcclaim.EnteredBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.EnteredBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)

        If lcclaim.PassFlag Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.PassFlag
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassFlag"), DbType.Boolean, objectValue)

        If lcclaim.AuthorizedBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.AuthorizedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, objectValue)

        If lcclaim.CreatedBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.CreatedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

        If lcclaim.CreatedOn Is Nothing OrElse lcclaim.CreatedOn.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.CreatedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

        If lcclaim.LastModifiedBy Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.LastModifiedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

        If lcclaim.LastModifiedOn Is Nothing OrElse lcclaim.LastModifiedOn.Value = DateTime.MinValue Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.LastModifiedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

        If lcclaim.ScrollId Is Nothing Then
            objectValue = DBNull.Value
        Else
            objectValue = lcclaim.ScrollId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, objectValue)

        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a decimal, which CInt narrows to the integer key;
                ' for example, 57D becomes 57.
                LCClaimId = CInt(db.ExecuteScalar(cmd))
            Else
                LCClaimId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this method owns it. With a transaction, the
            ' connection belongs to the caller and must stay open until they commit or roll back.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Method"
    '-----------------------------------------------------------------
    '           UPDATE METHOD
    '-----------------------------------------------------------------
    Public Shared Function Update(ByVal lcclaim As LCClaim) As Integer
        ' With no criteria, the full Update overload targets the single row whose LCClaimId equals
        ' lcclaim.LCClaimId.
        Return LCClaimDalc.Update(lcclaim, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction) As Integer
        Return LCClaimDalc.Update(lcclaim, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return LCClaimDalc.Update(lcclaim, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' A non-empty criteria string replaces the key match and can update many rows at once with the
    ''' same column values.
    ''' </summary>
    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal criteria As String) As Integer
        Return LCClaimDalc.Update(lcclaim, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return LCClaimDalc.Update(lcclaim, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return LCClaimDalc.Update(lcclaim, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows affected, or 0 without contacting the database when lcclaim has
    ''' no non-Nothing property to write. A Nothing property leaves its column untouched. An
    ''' integer, decimal or date property holding its type's MinValue sets the column to NULL.
    ''' </summary>
    Public Shared Function Update(ByVal lcclaim As LCClaim, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sqlCommand As New StringBuilder
        ' SET assignments are built first and prefixed later. A comma is added only when the
        ' builder already holds text, so the first assignment never gets a leading separator.
        If Not lcclaim.LCApplicationId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LCApplicationId = {0}", db.BuildParameterName("LCApplicationId"))
        End If
        If Not lcclaim.Amount Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If
        If Not lcclaim.ReferenceNo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ReferenceNo = {0}", db.BuildParameterName("ReferenceNo"))
        End If
        If Not lcclaim.ModeOfPayment Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ModeOfPayment = {0}", db.BuildParameterName("ModeOfPayment"))
        End If
        If Not lcclaim.AccountNumber Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
        End If
        If Not lcclaim.DDChequeNo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DDChequeNo = {0}", db.BuildParameterName("DDChequeNo"))
        End If
        ' Only Nothing is tested here, so a MinValue date is still put into the SET list; it gets
        ' a DBNull value when parameters are bound below.
        If Not lcclaim.Date Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Date = {0}", db.BuildParameterName("Date"))
        End If
        If Not lcclaim.ValidUpTo Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ValidUpTo = {0}", db.BuildParameterName("ValidUpTo"))
        End If
        If Not lcclaim.Remarks Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If Not lcclaim.EnteredBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If Not lcclaim.PassFlag Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If
        If Not lcclaim.AuthorizedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AuthorizedBy = {0}", db.BuildParameterName("AuthorizedBy"))
        End If
        If Not lcclaim.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If Not lcclaim.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If Not lcclaim.LastModifiedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If Not lcclaim.LastModifiedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If Not lcclaim.ScrollId Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ScrollId = {0}", db.BuildParameterName("ScrollId"))
        End If

        ' This check must run before the WHERE clause is appended; afterwards the builder would
        ' never be empty. Returning 0 avoids sending "update LCClaim set where ...", which is not
        ' valid SQL.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Worked example: Amount = 100.5 and Remarks = "ok", all else Nothing, no criteria, on SQL
        ' Server. The text becomes "update LCClaim set Amount = @Amount, Remarks = @Remarks  where
        ' LCClaimId = @LCClaimId".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  LCClaimId = {0}", db.BuildParameterName("LCClaimId"))
        Else
            ' Criteria is inserted verbatim as SQL text after "where", so it must be a valid
            ' condition on the LCClaim table. No LCClaimId parameter is bound in this case, so it
            ' must not refer to one.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is added only now, because the emptiness test above relies
        ' on the builder holding nothing but SET assignments.
        sqlCommand.Insert(0, "update LCClaim set ")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are bound under the same conditions that added their SET assignments, so
        ' every placeholder in the text has exactly one value. Both sets of conditions must change
        ' together.
        If Not lcclaim.LCApplicationId Is Nothing Then
            ' Int32.MinValue works as a marker meaning "store NULL". Nothing cannot play that
            ' role, since Nothing already means "leave this column unchanged".
            If lcclaim.LCApplicationId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LCApplicationId"), DbType.Int32, lcclaim.LCApplicationId)
            End If
        End If
        If Not lcclaim.Amount Is Nothing Then
            If lcclaim.Amount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Amount"), DbType.Decimal, lcclaim.Amount)
            End If
        End If
        ' String properties have no null marker. Nothing skips the column and an empty string is
        ' written as-is, so Update can never set ReferenceNo, ModeOfPayment or Remarks to NULL.
        If Not lcclaim.ReferenceNo Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), DbType.String, lcclaim.ReferenceNo)
        End If
        If Not lcclaim.ModeOfPayment Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ModeOfPayment"), DbType.String, lcclaim.ModeOfPayment)
        End If
        If Not lcclaim.AccountNumber Is Nothing Then
            If lcclaim.AccountNumber.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountNumber"), DbType.Int32, lcclaim.AccountNumber)
            End If
        End If
        If Not lcclaim.DDChequeNo Is Nothing Then
            If lcclaim.DDChequeNo.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DDChequeNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DDChequeNo"), DbType.Int32, lcclaim.DDChequeNo)
            End If
        End If
        If Not lcclaim.Date Is Nothing Then
            If lcclaim.Date.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Date"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Date"), DbType.DateTime, lcclaim.Date)
            End If
        End If
        If Not lcclaim.ValidUpTo Is Nothing Then
            If lcclaim.ValidUpTo.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, lcclaim.ValidUpTo)
            End If
        End If
        If Not lcclaim.Remarks Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, lcclaim.Remarks)
        End If
        If Not lcclaim.EnteredBy Is Nothing Then
            If lcclaim.EnteredBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EnteredBy"), DbType.Int32, lcclaim.EnteredBy)
            End If
        End If
        ' PassFlag has no marker value either; once it is set, it can only be written as True or
        ' False.
        If Not lcclaim.PassFlag Is Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PassFlag"), DbType.Boolean, lcclaim.PassFlag)
        End If
        If Not lcclaim.AuthorizedBy Is Nothing Then
            If lcclaim.AuthorizedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AuthorizedBy"), DbType.Int32, lcclaim.AuthorizedBy)
            End If
        End If
        If Not lcclaim.CreatedBy Is Nothing Then
            If lcclaim.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, lcclaim.CreatedBy)
            End If
        End If
        If Not lcclaim.CreatedOn Is Nothing Then
            If lcclaim.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, lcclaim.CreatedOn)
            End If
        End If
        If Not lcclaim.LastModifiedBy Is Nothing Then
            If lcclaim.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, lcclaim.LastModifiedBy)
            End If
        End If
        If Not lcclaim.LastModifiedOn Is Nothing Then
            If lcclaim.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, lcclaim.LastModifiedOn)
            End If
        End If
        If Not lcclaim.ScrollId Is Nothing Then
            If lcclaim.ScrollId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ScrollId"), DbType.Int32, lcclaim.ScrollId)
            End If
        End If
        ' The key parameter is bound only for the default WHERE clause, matching the placeholder
        ' added for it above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LCClaimId"), DbType.Int32, lcclaim.LCClaimId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed. That is 0 when no
                ' row matches, for example when LCClaimId refers to a deleted claim.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method opened itself is closed. A caller's
            ' transaction keeps its connection.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Method"
    '-----------------------------------------------------------------
    '           DELETE METHOD
    '-----------------------------------------------------------------
    Public Shared Function Delete(ByVal lcclaim As LCClaim) As Integer
        ' Deletes by key: lcclaim must not be Nothing here, because its LCClaimId becomes the
        ' WHERE value.
        Return LCClaimDalc.Delete(lcclaim, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction) As Integer
        Return LCClaimDalc.Delete(lcclaim, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal lcclaim As LCClaim, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return LCClaimDalc.Delete(lcclaim, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' These criteria overloads pass Nothing for lcclaim, so criteria must be non-empty. An empty
    ''' string would make the full overload read LCClaimId from a Nothing object.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return LCClaimDalc.Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return LCClaimDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return LCClaimDalc.Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Returns the number of rows removed. A non-empty criteria is used verbatim as the WHERE
    ''' condition and can delete many rows; otherwise a single row is matched on lcclaim.LCClaimId.
    ''' </summary>
    Public Shared Function Delete(ByVal lcclaim As LCClaim, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from LCClaim")
        ' There is always a WHERE clause, so no overload can issue an unconditional delete of the
        ' whole table.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where LCClaimId =  {0}", db.BuildParameterName("LCClaimId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is bound under the same test that added its placeholder, which keeps
        ' the text and the parameters consistent.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LCClaimId"), DbType.Int32, lcclaim.LCClaimId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; one joined to a caller's
            ' transaction stays open.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Methods"
    '-----------------------------------------------------------------
    '           RETRIEVE METHODS
    '-----------------------------------------------------------------

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of LCClaim)
        ' All columns are selected because BuildList reads each mapped column by name.
        Dim sqlQuery As String = "select * from LCClaim"
        If Not String.IsNullOrEmpty(criteria) Then
            ' Criteria is added verbatim after "where", so it must be valid SQL for the LCClaim
            ' table. Nothing or an empty string returns every row.
            sqlQuery += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing

        Try
            ' The reader holds the connection open until it is closed, so the Finally block below
            ' is what releases it on success and on failure alike.
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return LCClaimDalc.BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally rather than after BuildList, so an exception during
            ' mapping still releases it.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of LCClaim)
        ' Empty criteria and an empty connection name select every row through the configured
        ' default connection.
        Return LCClaimDalc.Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of LCClaim)
        Return LCClaimDalc.Retrieve(criteria, String.Empty)
    End Function

    Public Shared Function RetrieveByKey(ByVal lcclaimid As Integer, ByVal connectionStringName As String) As LCClaim
        ' The integer key is formatted straight into the criteria. For example, 42 gives "select *
        ' from LCClaim where LCClaimId = 42".
        Dim items As List(Of LCClaim) = LCClaimDalc.Retrieve(String.Format("LCClaimId = {0}", lcclaimid), connectionStringName)
        ' No match returns Nothing rather than an empty object, so callers must test the result
        ' before using it. If more than one row matched, only the first would be returned.
        If items.Count = 0 Then
            Return Nothing
        End If
        Return items(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal lcclaimid As Integer) As LCClaim
        Return LCClaimDalc.RetrieveByKey(lcclaimid, String.Empty)
    End Function

    ''' <summary>
    ''' Creates one LCClaim per row, in reader order, and returns an empty list when there are no
    ''' rows. Every column named below must exist in the result set, or the reader's indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of LCClaim)
        Dim lcclaimList As New List(Of LCClaim)
        Dim lcclaim As LCClaim
        While dataReader.Read()
            lcclaim = New LCClaim()
            ' A DBNull column is skipped, so the property keeps whatever value a new LCClaim gives
            ' it. The CInt, CDec, CDate, CStr and CBool conversions require the stored values to
            ' convert to those types.
            If Not IsDBNull(dataReader("LCClaimId")) Then
                lcclaim.LCClaimId = CInt(dataReader("LCClaimId"))
            End If
            If Not IsDBNull(dataReader("LCApplicationId")) Then
                lcclaim.LCApplicationId = CInt(dataReader("LCApplicationId"))
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                lcclaim.Amount = CDec(dataReader("Amount"))
            End If
            If Not IsDBNull(dataReader("ReferenceNo")) Then
                lcclaim.ReferenceNo = CStr(dataReader("ReferenceNo"))
            End If
            If Not IsDBNull(dataReader("ModeOfPayment")) Then
                lcclaim.ModeOfPayment = CStr(dataReader("ModeOfPayment"))
            End If
            If Not IsDBNull(dataReader("AccountNumber")) Then
                lcclaim.AccountNumber = CInt(dataReader("AccountNumber"))
            End If
            If Not IsDBNull(dataReader("DDChequeNo")) Then
                lcclaim.DDChequeNo = CInt(dataReader("DDChequeNo"))
            End If
            If Not IsDBNull(dataReader("Date")) Then
                lcclaim.Date = CDate(dataReader("Date"))
            End If
            If Not IsDBNull(dataReader("ValidUpTo")) Then
                lcclaim.ValidUpTo = CDate(dataReader("ValidUpTo"))
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                lcclaim.Remarks = CStr(dataReader("Remarks"))
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                lcclaim.EnteredBy = CInt(dataReader("EnteredBy"))
            End If
            If Not IsDBNull(dataReader("PassFlag")) Then
                lcclaim.PassFlag = CBool(dataReader("PassFlag"))
            End If
            If Not IsDBNull(dataReader("AuthorizedBy")) Then
                lcclaim.AuthorizedBy = CInt(dataReader("AuthorizedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                lcclaim.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                lcclaim.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                lcclaim.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                lcclaim.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("ScrollId")) Then
                lcclaim.ScrollId = CInt(dataReader("ScrollId"))
            End If
            ' Each row gets a new LCClaim before it is added, so list entries never share an
            ' instance.
            lcclaimList.Add(lcclaim)
        End While
        Return lcclaimList
    End Function
#End Region

#Region "ToList/ToDataTable Methods"
    '-----------------------------------------------------------------
    '      TO LIST OF OBJECT/DATATABLE METHODS
    '-----------------------------------------------------------------
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of LCClaim)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim lcclaimList As List(Of LCClaim) = New List(Of LCClaim)
        Dim lcclaim As LCClaim = New LCClaim
        ' Properties are read once from the type and reused for every row. Every public property
        ' of LCClaim must have a column of the same name in dt, or the row indexer throws.
        Dim propertyList As System.Reflection.PropertyInfo() = lcclaim.GetType.GetProperties
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < dt.Rows.Count
            dr = dt.Rows(i)
            lcclaim = New LCClaim
            Dim pi As System.Reflection.PropertyInfo
            For Each pi In propertyList
                ' A DBNull cell sets the property to Nothing, which means its default value when
                ' the property is not nullable.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(lcclaim, Nothing, Nothing)
                Else
                    ' The raw cell value is assigned without conversion, so each column's type
                    ' must fit its property's type; for example, an Int32 column for an Integer?
                    ' property.
                    pi.SetValue(lcclaim, dr(pi.Name), Nothing)
                End If
            Next
            lcclaimList.Add(lcclaim)
            i += 1
        End While
        lcclaim = Nothing
        propertyList = Nothing
        Return lcclaimList
    End Function
    Public Shared Function ToDataTable(ByVal lcclaimList As List(Of LCClaim)) As DataTable
        ' An empty list returns Nothing rather than an empty table.
        If (lcclaimList.Count = 0) Then
            Return Nothing
        End If
        ' The columns come from the runtime type of the first item; the later items are assumed to
        ' have the same properties.
        Dim propertyList As System.Reflection.PropertyInfo() = lcclaimList.Item(0).GetType.GetProperties
        Dim dt As New DataTable
        Dim i As Integer = 0
        While i < propertyList.Length
            Dim pi As System.Reflection.PropertyInfo = propertyList(i)
            ' A DataColumn cannot have a Nullable type, so the inner type name is taken from the
            ' type's text. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]", then the brackets are removed, leaving "System.Int32".
            ' Type.GetType is called without throwing and ignoring case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i += 1
        End While
        ' Populate data
        Dim lcclaim As LCClaim
        Dim dr As DataRow
        i = 0
        While i < lcclaimList.Count
            lcclaim = lcclaimList.Item(i)
            dr = dt.NewRow
            Dim j As Integer = 0
            While j < propertyList.Length
                Dim pi As System.Reflection.PropertyInfo = propertyList(j)
                ' A Nothing property value is stored as DBNull, because a DataRow cell cannot hold
                ' Nothing for a typed column.
                If pi.GetValue(lcclaim, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(lcclaim, Nothing)
                End If
                j += 1
            End While
            ' The row is added only after all its cells are set, so the table never holds a
            ' half-filled row.
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        propertyList = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
