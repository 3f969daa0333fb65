Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data access for the p_Committee table: insert, update, delete and select by
    ''' hand-built parameterized SQL, plus reflection-based conversion between p_Committee lists and
    ''' DataTables. Every public overload forwards to one main method per operation, which picks the
    ''' database, builds the command, executes it and closes the connection when no transaction was
    ''' supplied.
    ''' </summary>
    Public Class p_CommitteeDalc


#Region "Insert Method Overloads"

        ''' <summary>
        ''' The Insert overloads fill in the missing arguments and call the four-argument Insert: a
        ''' Nothing transaction, String.Empty for the default connection, and a local id. Overloads
        ''' without a ByRef id discard the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_committee As p_Committee)

            Dim committeeId As Integer = 0

            Insert(p_committee, Nothing, String.Empty, committeeId)

        End Sub

        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal connectionStringName As String)

            Dim committeeId As Integer = 0

            Insert(p_committee, Nothing, connectionStringName, committeeId)

        End Sub

        ''' <summary>
        ''' Use this overload, or another with ByRef CommitteeId, when the caller needs the identity
        ''' value the database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByRef CommitteeId As Integer)

            Insert(p_committee, Nothing, String.Empty, CommitteeId)

        End Sub

        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal connectionStringName As String, ByRef CommitteeId As Integer)

            Insert(p_committee, Nothing, connectionStringName, CommitteeId)

        End Sub

        ''' <summary>
        ''' With a transaction, the insert runs on the transaction's connection, and that connection
        ''' is left open so the caller can commit or roll back.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction, ByRef CommitteeId As Integer)

            Insert(p_committee, transaction, String.Empty, CommitteeId)

        End Sub

        ''' <summary>
        ''' The connection name is still used here to create the Database that builds the command.
        ''' Execution goes through the supplied transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim committeeId As Integer = 0

            Insert(p_committee, transaction, connectionStringName, committeeId)

        End Sub

        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction)

            Dim committeeId As Integer = 0

            Insert(p_committee, transaction, String.Empty, committeeId)

        End Sub

#End Region

#Region "Main Insert Method"

        ''' <summary>
        ''' Inserts every column except CommitteeId and writes the generated key to CommitteeId.
        ''' Nothing or empty values become NULL. Insert sends no SET-only subset the way Update
        ''' does: each column is always listed, so unset fields are stored as NULL.
        ''' </summary>
        Public Shared Sub Insert(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CommitteeId As Integer)

            Dim db As Database
            ' An empty or Nothing connectionStringName falls back to
            ' ConfigManager.ConnectionStringName. Update, Delete and Retrieve use the same rule.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim param As Object

            ' The SQL is built from placeholders only, so no committee value is ever spliced into
            ' the statement text. Values travel as parameters added below.
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into p_Committee(")
            ' The column list and the placeholder list that follows must stay in the same order
            ' and have the same count. Adding a column means adding it here, adding a placeholder
            ' and adding a matching AddInParameter call.
            sqlCommand.Append("[OrgElementId], [AppraisalTypeId], [SecretaryEntry], [Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [NoOfMembers]")
            sqlCommand.Append(") values( ")

            sqlCommand.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AppraisalTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SecretaryEntry"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Code"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("NoOfMembers"))
            sqlCommand.Append(")")
            ' Appending select scope_identity() makes the batch return the identity created by
            ' this insert in this scope, which ExecuteScalar then reads as the single result.
            sqlCommand.Append(" select scope_identity()")

            ' The placeholder names come from db.BuildParameterName, so they carry the provider's
            ' prefix, for example @OrgElementId. The AddInParameter calls must use the same built
            ' names to bind.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' Each nullable field follows one pattern: a value is passed through and a missing
            ' value becomes DBNull.Value, because ADO.NET parameters need DBNull rather than
            ' Nothing to send SQL NULL.
            If p_committee.OrgElementId.HasValue Then
                param = p_committee.OrgElementId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, param)

            If p_committee.AppraisalTypeId.HasValue Then
                param = p_committee.AppraisalTypeId
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, param)

            If p_committee.SecretaryEntry.HasValue Then
                param = p_committee.SecretaryEntry
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SecretaryEntry"), DbType.Boolean, param)

            ' String fields are tested against Nothing. An empty string is not Nothing, so it is
            ' stored as an empty string and not as NULL.
            If p_committee.Code IsNot Nothing Then
                param = p_committee.Code
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, param)

            If p_committee.Name IsNot Nothing Then
                param = p_committee.Name
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, param)

            If p_committee.SeqNo.HasValue Then
                param = p_committee.SeqNo
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, param)

            If p_committee.Remarks IsNot Nothing Then
                param = p_committee.Remarks
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, param)

            If p_committee.Status.HasValue Then
                param = p_committee.Status
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, param)

            If p_committee.CreatedBy.HasValue Then
                param = p_committee.CreatedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

            ' Besides a missing value, DateTime.MinValue is also treated as no date and stored as
            ' NULL. Integer fields get no such sentinel in Insert, so an Int32.MinValue is
            ' inserted as that number.
            If p_committee.CreatedOn.HasValue AndAlso p_committee.CreatedOn.Value <> DateTime.MinValue Then
                param = p_committee.CreatedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

            If p_committee.LastModifiedBy.HasValue Then
                param = p_committee.LastModifiedBy
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, param)

            If p_committee.LastModifiedOn.HasValue AndAlso p_committee.LastModifiedOn.Value <> DateTime.MinValue Then
                param = p_committee.LastModifiedOn
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

            If p_committee.NoOfMembers.HasValue Then
                param = p_committee.NoOfMembers
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMembers"), DbType.Int32, param)

            ' Only ExecuteScalar runs inside the Try. Any failure in building the command or
            ' parameters surfaces before it, with no connection yet opened by this method.
            Try
                If transaction Is Nothing Then
                    ' scope_identity() returns a decimal, and CInt converts it. For example, a new
                    ' key of 57 comes back as 57D and is stored as the Integer 57 in the caller's
                    ' variable.
                    CommitteeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CommitteeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given. A transaction's
                ' connection must outlive this call for the caller's later statements, commit or
                ' rollback.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region " Update Method Overloads "

        ''' <summary>
        ''' The Update overloads forward to the four-argument Update. Those without criteria update
        ''' the single row whose CommitteeId matches p_committee.CommitteeId.
        ''' </summary>
        Public Shared Function Update(ByVal p_committee As p_Committee) As Integer

            Dim returnValue As Integer = Update(p_committee, Nothing, Nothing, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction) As Integer

            Dim returnValue As Integer = Update(p_committee, Nothing, transaction, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim returnValue As Integer = Update(p_committee, Nothing, transaction, connectionStringName)

            Return returnValue

        End Function

        ''' <summary>
        ''' Overloads that take criteria replace the key match with that text as the whole WHERE
        ''' condition, so they may update zero, one or many rows.
        ''' </summary>
        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal criteria As String) As Integer

            Dim returnValue As Integer = Update(p_committee, criteria, Nothing, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim returnValue As Integer = Update(p_committee, criteria, Nothing, connectionStringName)

            Return returnValue

        End Function

        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim returnValue As Integer = Update(p_committee, criteria, transaction, String.Empty)

            Return returnValue

        End Function

#End Region

#Region "Main Update Method"

        ''' <summary>
        ''' Builds an UPDATE whose SET list contains only the fields that hold a value, so Nothing
        ''' fields leave their columns unchanged. It returns the number of affected rows, or 0
        ''' without touching the database when no field is set. CommitteeId itself is never in the
        ''' SET list.
        ''' </summary>
        Public Shared Function Update(ByVal p_committee As p_Committee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            ' Each field adds its SET fragment only when present. With only Name and Status set,
            ' the result is "Name = @Name, Status = @Status" when the provider prefixes names with
            ' @.
            If p_committee.OrgElementId.HasValue Then
                ' A comma is added only when something is already in the builder. This keeps the
                ' list free of a leading comma no matter which field happens to come first.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If p_committee.AppraisalTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("AppraisalTypeId = {0}", db.BuildParameterName("AppraisalTypeId"))
            End If

            If p_committee.SecretaryEntry.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SecretaryEntry = {0}", db.BuildParameterName("SecretaryEntry"))
            End If

            If p_committee.Code IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If

            If p_committee.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If p_committee.SeqNo.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
            End If

            If p_committee.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If p_committee.Status.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            If p_committee.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ' Unlike Insert, a DateTime.MinValue CreatedOn still enters the SET list here. The
            ' parameter block below turns it into NULL, so MinValue clears the column rather than
            ' leaving it alone.
            If p_committee.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_committee.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_committee.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If p_committee.NoOfMembers.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If

                sqlCommand.AppendFormat("NoOfMembers = {0}", db.BuildParameterName("NoOfMembers"))
            End If


            ' Nothing was set on the object, so there is no valid UPDATE to send. Returning 0
            ' matches a statement that affected no rows.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Without criteria, the row is chosen by the CommitteeId parameter bound later. With
            ' criteria, the text is appended verbatim after where and must be a valid SQL
            ' condition on p_Committee.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The update prefix is inserted only after the empty check, so the Length test above
            ' saw just the SET list and the WHERE text.
            sqlCommand.Insert(0, "update p_Committee set ")

            ' Parameters are added after the command exists, and each one must match a placeholder
            ' the SET-building block emitted. Both blocks therefore use the same HasValue and
            ' IsNot Nothing tests in the same fields.
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            ' For integer fields, Int32.MinValue acts as a sentinel meaning set this column to
            ' NULL. Because a Nothing field is left out of the statement entirely, this sentinel
            ' is the only way to clear such a column through Update.
            If p_committee.OrgElementId.HasValue Then
                If p_committee.OrgElementId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, p_committee.OrgElementId)

                End If
            End If

            If p_committee.AppraisalTypeId.HasValue Then
                If p_committee.AppraisalTypeId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, p_committee.AppraisalTypeId)

                End If
            End If

            ' SecretaryEntry and the string fields have no sentinel. Through this method they can
            ' be changed, but not set to NULL.
            If p_committee.SecretaryEntry.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SecretaryEntry"), DbType.Boolean, p_committee.SecretaryEntry)
            End If

            ' An empty string is not Nothing, so it is written as an empty string. Only a Nothing
            ' Code leaves the column as it was.
            If p_committee.Code IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_committee.Code)
            End If

            If p_committee.Name IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_committee.Name)
            End If

            If p_committee.SeqNo.HasValue Then
                If p_committee.SeqNo = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_committee.SeqNo)

                End If
            End If

            If p_committee.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_committee.Remarks)
            End If

            If p_committee.Status.HasValue Then
                If p_committee.Status = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_committee.Status)

                End If
            End If

            If p_committee.CreatedBy.HasValue Then
                If p_committee.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_committee.CreatedBy)

                End If
            End If

            ' For the date fields, DateTime.MinValue plays the same role as Int32.MinValue does
            ' for integers: it sends NULL.
            If p_committee.CreatedOn.HasValue Then
                If p_committee.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_committee.CreatedOn)

                End If
            End If

            If p_committee.LastModifiedBy.HasValue Then
                If p_committee.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_committee.LastModifiedBy)

                End If
            End If

            If p_committee.LastModifiedOn.HasValue Then
                If p_committee.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_committee.LastModifiedOn)

                End If
            End If

            If p_committee.NoOfMembers.HasValue Then
                If p_committee.NoOfMembers = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMembers"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NoOfMembers"), DbType.Int32, p_committee.NoOfMembers)

                End If
            End If

            ' The key parameter is bound only for the key-based WHERE. When criteria is supplied,
            ' no @CommitteeId placeholder exists, and CommitteeId on the object is ignored.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, p_committee.CommitteeId)
            End If

            ' ExecuteNonQuery returns the affected row count, which callers can use to tell
            ' whether the key matched. For example, an update for a CommitteeId absent from the
            ' table returns 0.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The close rule is the same as in Insert: when a transaction was given, its
                ' connection is not closed here.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Method Overloads"

        ''' <summary>
        ''' The Delete overloads that take a p_Committee remove the row whose CommitteeId matches
        ''' the object's CommitteeId. Only that property of the object is read.
        ''' </summary>
        Public Shared Function Delete(ByVal p_committee As p_Committee) As Integer

            Dim returnValue As Integer = Delete(p_committee, Nothing, Nothing, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Delete(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction) As Integer

            Dim returnValue As Integer = Delete(p_committee, Nothing, transaction, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Delete(ByVal p_committee As p_Committee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim returnValue As Integer = Delete(p_committee, Nothing, transaction, connectionStringName)

            Return returnValue

        End Function

        ''' <summary>
        ''' These overloads pass Nothing for the entity, so criteria must be non-empty. With an
        ''' empty criteria, the main method would read CommitteeId from a Nothing object and throw.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

            Return returnValue

        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)

            Return returnValue

        End Function

#End Region

#Region "Main Delete Method"

        ''' <summary>
        ''' Deletes either the row matching p_committee.CommitteeId or all rows satisfying criteria,
        ''' and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal p_committee As p_Committee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder

            sqlCommand.AppendFormat("delete from p_Committee")

            ' The same text decides both the WHERE form and, below, whether the key parameter is
            ' bound. Both tests must stay identical, or the placeholder and the parameter would
            ' disagree.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where CommitteeId =  {0}", db.BuildParameterName("CommitteeId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            ' p_committee is dereferenced only on this path, so it may be Nothing whenever
            ' criteria is given.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CommitteeId"), DbType.Int32, p_committee.CommitteeId)
            End If

            ' The row count from ExecuteNonQuery is returned directly. For example, criteria such
            ' as "Status = 0" matching three rows returns 3.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Method Overloads"

        ''' <summary>
        ''' Selects all columns of p_Committee, optionally filtered by criteria, and maps each row
        ''' to a p_Committee through BuildList. An empty criteria returns every row in the table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_Committee)

            Dim sqlQuery As String = "select * from p_Committee"
            ' Criteria is concatenated as raw SQL after where, so it must be a complete condition,
            ' for example "OrgElementId = 5 and Status = 1".
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = sqlQuery + " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader
            ' ever succeeded before trying to close it.
            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList reads the reader to the end before the Return completes, and the
                ' Finally then closes it. The returned list holds plain objects and does not
                ' depend on the open reader.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether mapping succeeded or threw, which releases the
                ' connection it holds.
                If Not dataReader Is Nothing Then
                    If dataReader.IsClosed = False Then
                        dataReader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' This call has no filter and uses the default connection, so it returns every committee
        ''' row.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of p_Committee)

            Dim returnValue As List(Of p_Committee) = Retrieve(String.Empty, String.Empty)

            Return returnValue

        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_Committee)

            Dim returnValue As List(Of p_Committee) = Retrieve(criteria, String.Empty)

            Return returnValue

        End Function

#End Region

#Region "RetrieveByKey Method Or Custom Retrieve Method Overloads"

        ''' <summary>
        ''' Looks up one committee by key through Retrieve, using a criteria string. The id is an
        ''' Integer formatted into the text, for example "CommitteeId = 42".
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal committeeid As Integer, ByVal connectionStringName As String) As p_Committee

            Dim returnValue As List(Of p_Committee) = Retrieve(String.Format("CommitteeId = {0}", committeeid), connectionStringName)
            ' No matching row yields Nothing rather than an empty object. Callers must test for
            ' Nothing before using the result.
            If returnValue.Count = 0 Then
                Return Nothing
            End If
            ' CommitteeId is the key, so at most one row is expected. If several matched, only the
            ' first in reader order would be returned.
            Return CType(returnValue(0), p_Committee)

        End Function

        ''' <summary>
        ''' Same as above, using the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal committeeid As Integer) As p_Committee

            Dim returnValue As p_Committee = RetrieveByKey(committeeid, String.Empty)

            Return returnValue

        End Function

#End Region

#Region "Build List Method"

        ''' <summary>
        ''' Turns every reader row into a new p_Committee. Each column is read by name, so the query
        ''' must return all fourteen named columns, or the lookup by name fails.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_Committee)

            Dim p_committeeList As New List(Of p_Committee)
            Dim p_committee As p_Committee

            While dataReader.Read()

                p_committee = New p_Committee()
                ' A NULL column skips the assignment, so the property keeps whatever value a
                ' freshly constructed p_Committee has.
                If Not IsDBNull(dataReader("CommitteeId")) Then
                    p_committee.CommitteeId = CInt(dataReader("CommitteeId"))
                End If
                If Not IsDBNull(dataReader("OrgElementId")) Then
                    p_committee.OrgElementId = CInt(dataReader("OrgElementId"))
                End If
                If Not IsDBNull(dataReader("AppraisalTypeId")) Then
                    p_committee.AppraisalTypeId = CInt(dataReader("AppraisalTypeId"))
                End If
                If Not IsDBNull(dataReader("SecretaryEntry")) Then
                    p_committee.SecretaryEntry = CBool(dataReader("SecretaryEntry"))
                End If
                If Not IsDBNull(dataReader("Code")) Then
                    p_committee.Code = CStr(dataReader("Code"))
                End If
                If Not IsDBNull(dataReader("Name")) Then
                    p_committee.Name = CStr(dataReader("Name"))
                End If
                If Not IsDBNull(dataReader("SeqNo")) Then
                    p_committee.SeqNo = CInt(dataReader("SeqNo"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_committee.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    p_committee.Status = CInt(dataReader("Status"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_committee.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the provider's date value. The same NULL check applies, so a
                    ' NULL CreatedOn keeps the constructor's value instead of becoming
                    ' DateTime.MinValue.
                    p_committee.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_committee.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_committee.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("NoOfMembers")) Then
                    p_committee.NoOfMembers = CInt(dataReader("NoOfMembers"))
                End If

                ' A new object is created per row before this Add, so list entries never share
                ' state.
                p_committeeList.Add(p_committee)

            End While

            Return p_committeeList

        End Function

        ''' <summary>
        ''' Maps DataTable rows back to p_Committee objects by reflection, matching each public
        ''' property to a column of the same name.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_Committee)

            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim p_committeeList As List(Of p_Committee) = Nothing
            p_committeeList = New List(Of p_Committee)
            Dim p_committee As p_Committee = New p_Committee()
            ' The property list is read once from a sample instance and reused for every row.
            Dim propertyInfoList() As System.Reflection.PropertyInfo = p_committee.GetType().GetProperties()
            Dim row As DataRow

            Dim rowIndex As Integer = 0
            While rowIndex < dt.Rows.Count
                row = dt.Rows(rowIndex)
                p_committee = New p_Committee()
                For Each pi As System.Reflection.PropertyInfo In propertyInfoList
                    ' Every property must have a same-named column in dt, or row(pi.Name) throws.
                    ' DBNull becomes Nothing, and other values are assigned as stored, so the
                    ' column type must fit the property type.
                    If (row(pi.Name) Is DBNull.Value) Then
                        pi.SetValue(p_committee, Nothing, Nothing)
                    Else
                        pi.SetValue(p_committee, row(pi.Name), Nothing)
                    End If
                Next pi
                p_committeeList.Add(p_committee)
                rowIndex += 1
            End While
            p_committee = Nothing
            propertyInfoList = Nothing
            Return p_committeeList

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of p_Committee and one row per
        ''' list item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_committeeList As List(Of p_Committee)) As DataTable

            ' An empty list returns Nothing instead of an empty table. A Nothing list is not
            ' handled and fails on Count.
            If p_committeeList.Count = 0 Then
                Return Nothing
            End If

            ' The column set comes from the runtime type of the first item, which is then applied
            ' to every item in the list.
            Dim propertyInfoList() As System.Reflection.PropertyInfo = p_committeeList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow

            Dim rowIndex As Integer = 0
            While rowIndex < propertyInfoList.Length
                Dim pi As System.Reflection.PropertyInfo = propertyInfoList(rowIndex)
                ' For a generic property, the column type is the generic argument, taken from the
                ' type's text. For example, "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32", because a DataColumn cannot hold Nullable(Of T). Missing values
                ' go in as DBNull instead.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                rowIndex += 1
            End While
            rowIndex = 0
            While rowIndex < p_committeeList.Count
                Dim p_committee As p_Committee = p_committeeList(rowIndex)
                dr = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In propertyInfoList
                    ' Each property getter runs twice here, once for the test and once for the
                    ' value. A Nothing value, such as an unset nullable, is stored as
                    ' DBNull.Value.
                    If (pi.GetValue(p_committee, Nothing) Is Nothing) Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(p_committee, Nothing)
                    End If
                Next pi
                ' NewRow only creates a row with the table's schema. The row belongs to the table
                ' only after this Add.
                dt.Rows.Add(dr)
                rowIndex += 1
            End While
            dr = Nothing
            propertyInfoList = Nothing
            Return dt

        End Function

#End Region

    End Class

End Namespace
