Imports Components = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager


Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the b_document table. Every Insert, Update and Delete overload
''' forwards to one full overload that takes the entity or criteria, an optional transaction and an
''' optional connection string name. Every read goes through Retrieve(criteria,
''' connectionStringName) and BuildList. No state is kept between calls: each call creates its own
''' Database object from the configured name, so the caller decides whether a command runs on its
''' own or inside the caller's transaction.
''' </summary>
Public Class b_documentDalc

#Region "Insert"

    ''' <summary>
    ''' Inserts on the default connection with no transaction. The generated key is written into a
    ''' local variable and then dropped, so callers that need the new DocumentId must use an
    ''' overload with a ByRef DocumentId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document)
        Dim DocumentId As Integer = 0
        Insert(b_document, Nothing, String.Empty, DocumentId)
    End Sub


    ''' <summary>
    ''' Works like the default insert but on the named connection. A Nothing or empty name still
    ''' falls back to the default, because the full overload tests it with IsNullOrEmpty.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal connectionStringName As String)
        Dim DocumentId As Integer = 0
        Insert(b_document, Nothing, connectionStringName, DocumentId)
    End Sub

    ''' <summary>
    ''' Uses the default connection with no transaction; DocumentId receives the identity value
    ''' produced by this insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByRef DocumentId As Integer)
        Insert(b_document, Nothing, String.Empty, DocumentId)
    End Sub


    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal connectionStringName As String, ByRef DocumentId As Integer)
        Insert(b_document, Nothing, connectionStringName, DocumentId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database. The transaction's connection
    ''' stays open afterwards, because the Finally block in the full overload only closes
    ''' connections when no transaction is passed.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction, ByRef DocumentId As Integer)
        Insert(b_document, transaction, String.Empty, DocumentId)
    End Sub

    ''' <summary>
    ''' Runs in the caller's transaction on the named database; the generated key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Dim DocumentId As Integer = 0
        Insert(b_document, transaction, connectionStringName, DocumentId)
    End Sub

    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction)
        Dim DocumentId As Integer = 0
        Insert(b_document, transaction, String.Empty, DocumentId)
    End Sub


    ''' <summary>
    ''' Writes all seventeen data columns in a single statement, never DocumentId itself, and reads
    ''' the generated key back through the trailing scope_identity select. Properties without a
    ''' value are sent as DBNull, so an unset model property stores NULL in that column. Unlike
    ''' Update, this method does not turn Integer.MinValue, Decimal.MinValue or a default DateTime
    ''' into NULL; those values are written exactly as given.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef DocumentId As Integer)
        ' Create the database object, passing the connection string name from 
        ' the application configuration file to the factory.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' A Nothing or empty name selects the application-wide name held in
        ' Components.ConnectionStringName. Update, Delete and Retrieve use the same fallback rule.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Components.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create a command to insert a new record
        Dim cmd As System.Data.Common.DbCommand

        ' Create the SQL query and add parameter placeholders for the values.
        Dim sql As New System.Text.StringBuilder()
        sql.Append("insert into b_document(")
        ' The column order here must match the placeholder order appended below. Adding a column
        ' means adding it in three places: this list, a placeholder, and a matching AddInParameter
        ' call.
        sql.Append("[DocumentTypeId], [AccountId], [DocumentDate], [ReferenceNo], [IssuedBy], [Value], [ExpiryDate], [LienAmount], [Path], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ValidFileName], [PmiEdlDetailId], [Remarks], [ReleaseDate]")
        sql.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix. Parameters added later must be
        ' built from the same names, or a placeholder is left without a value.
        sql.AppendFormat("{0}", db.BuildParameterName("DocumentTypeId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("DocumentDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ReferenceNo"))
        sql.AppendFormat(",{0}", db.BuildParameterName("IssuedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Value"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ExpiryDate"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LienAmount"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Path"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ValidFileName"))
        sql.AppendFormat(",{0}", db.BuildParameterName("PmiEdlDetailId"))
        sql.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sql.AppendFormat(",{0}", db.BuildParameterName("ReleaseDate"))
        sql.Append(")")

        ' The select runs in the same batch, so scope_identity returns the key generated by this
        ' insert in this scope. The insert itself returns no result set, so ExecuteScalar picks up
        ' this value.
        sql.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Add parameters.
        Dim tmp As Object
        ' tmp is reused for every column. Each If/Else assigns it before it is used, so no value
        ' carries over from the previous column. A nullable property with no value becomes DBNull.
        If b_document.DocumentTypeId.HasValue = True Then
            tmp = b_document.DocumentTypeId
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), System.Data.DbType.Int32, tmp)

        If b_document.AccountId.HasValue = True Then
            tmp = b_document.AccountId
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, tmp)

        If b_document.DocumentDate.HasValue = True Then
            tmp = b_document.DocumentDate
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DocumentDate"), System.Data.DbType.DateTime, tmp)

        ' String columns check for Nothing rather than HasValue. An empty string is stored as an
        ' empty string, not as NULL.
        If b_document.ReferenceNo IsNot Nothing Then
            tmp = b_document.ReferenceNo
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), System.Data.DbType.String, tmp)

        If b_document.IssuedBy IsNot Nothing Then
            tmp = b_document.IssuedBy
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IssuedBy"), System.Data.DbType.String, tmp)

        If b_document.Value.HasValue = True Then
            tmp = b_document.Value
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Value"), System.Data.DbType.Decimal, tmp)

        If b_document.ExpiryDate.HasValue = True Then
            tmp = b_document.ExpiryDate
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), System.Data.DbType.DateTime, tmp)

        If b_document.LienAmount.HasValue = True Then
            tmp = b_document.LienAmount
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LienAmount"), System.Data.DbType.Decimal, tmp)

        If b_document.Path IsNot Nothing Then
            tmp = b_document.Path
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Path"), System.Data.DbType.String, tmp)

        If b_document.CreatedBy.HasValue = True Then
            tmp = b_document.CreatedBy
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, tmp)

        If b_document.CreatedOn.HasValue = True Then
            tmp = b_document.CreatedOn
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, tmp)

        If b_document.LastModifiedBy.HasValue = True Then
            tmp = b_document.LastModifiedBy
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, tmp)

        If b_document.LastModifiedOn.HasValue = True Then
            tmp = b_document.LastModifiedOn
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, tmp)

        If b_document.ValidFileName IsNot Nothing Then
            tmp = b_document.ValidFileName
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ValidFileName"), System.Data.DbType.String, tmp)

        If b_document.PmiEdlDetailId.HasValue = True Then
            tmp = b_document.PmiEdlDetailId
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), System.Data.DbType.Int32, tmp)

        If b_document.Remarks IsNot Nothing Then
            tmp = b_document.Remarks
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), System.Data.DbType.String, tmp)

        If b_document.ReleaseDate.HasValue = True Then
            tmp = b_document.ReleaseDate
        Else
            tmp = System.DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ReleaseDate"), System.Data.DbType.DateTime, tmp)


        ' Execute the query.
        Try
            If transaction Is Nothing Then
                ' scope_identity comes back as a decimal value, and CInt turns it into an Integer,
                ' so 42D becomes 42. If ExecuteScalar throws, this assignment never runs and
                ' DocumentId keeps the value the caller passed in.
                DocumentId = CInt(db.ExecuteScalar(cmd))
            Else
                DocumentId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing happens only on the standalone path. With a transaction, the connection
            ' belongs to that transaction and must stay open so the caller can commit or roll
            ' back.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = System.Data.ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update"

    ''' <summary>
    ''' Updates by key on the default connection. Passing Nothing as criteria makes the full
    ''' overload use the DocumentId where clause.
    ''' </summary>
    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document) As Integer
        Dim RowsAffected As Integer = Update(b_document, Nothing, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim RowsAffected As Integer = Update(b_document, Nothing, transaction, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Update(b_document, Nothing, transaction, connectionStringName)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' The criteria text is appended word for word after "where", so every matching row gets the
    ''' same values. In this case DocumentId is neither used nor bound as a parameter.
    ''' </summary>
    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal criteria As String) As Integer
        Dim RowsAffected As Integer = Update(b_document, criteria, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Update(b_document, criteria, Nothing, connectionStringName)
        Return RowsAffected
    End Function

    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim RowsAffected As Integer = Update(b_document, criteria, transaction, String.Empty)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Builds the SET list only from properties that hold a value. Properties that are Nothing or
    ''' have no value are left out, so they keep their stored values instead of being cleared. To
    ''' clear a column, set a sentinel: Integer.MinValue for integers, Decimal.MinValue for
    ''' decimals, or the default DateTime for dates; each is sent as NULL. Strings have no sentinel
    ''' and are written as given. Returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        ' Create the database object, passing the connection string name from 
        ' the application configuration file to the factory.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Components.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create a command to update the record
        Dim cmd As System.Data.Common.DbCommand

        ' Create the SQL query and add parameter placeholders for the values.
        Dim sql As New System.Text.StringBuilder()

        If b_document.DocumentTypeId.HasValue = True Then
            ' A comma is added only when an assignment already comes before this one, so the first
            ' assignment has no leading comma. For example, AccountId followed by Remarks gives
            ' "AccountId = p1, Remarks = p2".
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("DocumentTypeId = {0}", db.BuildParameterName("DocumentTypeId"))
        End If
        If b_document.AccountId.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If b_document.DocumentDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("DocumentDate = {0}", db.BuildParameterName("DocumentDate"))
        End If
        If b_document.ReferenceNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ReferenceNo = {0}", db.BuildParameterName("ReferenceNo"))
        End If
        If b_document.IssuedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("IssuedBy = {0}", db.BuildParameterName("IssuedBy"))
        End If
        If b_document.Value.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
        End If
        If b_document.ExpiryDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ExpiryDate = {0}", db.BuildParameterName("ExpiryDate"))
        End If
        If b_document.LienAmount.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LienAmount = {0}", db.BuildParameterName("LienAmount"))
        End If
        If b_document.Path IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Path = {0}", db.BuildParameterName("Path"))
        End If
        If b_document.CreatedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_document.CreatedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_document.LastModifiedBy.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_document.LastModifiedOn.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If b_document.ValidFileName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ValidFileName = {0}", db.BuildParameterName("ValidFileName"))
        End If
        If b_document.PmiEdlDetailId.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("PmiEdlDetailId = {0}", db.BuildParameterName("PmiEdlDetailId"))
        End If
        If b_document.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If b_document.ReleaseDate.HasValue = True Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("ReleaseDate = {0}", db.BuildParameterName("ReleaseDate"))
        End If

        ' If no property holds a value, the method returns 0 without building a command or
        ' contacting the database. This result looks the same as a key that matched no rows.
        If sql.Length = 0 Then
            Return 0
        End If

        ' With AccountId and Remarks set and no criteria, the final text is "update b_document set
        ' AccountId = …, Remarks = …  where  DocumentId = …", where each … is the prefixed
        ' parameter name.
        If String.IsNullOrEmpty(criteria) = True Then
            sql.AppendFormat("  where  DocumentId = {0}", db.BuildParameterName("DocumentId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If


        ' The prefix is inserted only after the SET list is complete, because the checks above
        ' rely on sql being empty to skip the first comma and to detect the no-field case.
        sql.Insert(0, "update b_document set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Add parameters.

        If b_document.DocumentTypeId.HasValue = True Then
            ' Integer.MinValue stands for NULL. A caller that sets DocumentTypeId to
            ' Integer.MinValue puts the column in the SET list and binds DBNull, which clears the
            ' stored value.
            If b_document.DocumentTypeId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), System.Data.DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), System.Data.DbType.Int32, b_document.DocumentTypeId)
            End If
        End If

        If b_document.AccountId.HasValue = True Then
            If b_document.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), System.Data.DbType.Int32, b_document.AccountId)
            End If
        End If

        If b_document.DocumentDate.HasValue = True Then
            ' Comparing a DateTime with Nothing compares it with the default DateTime (midnight, 1
            ' January of year 1). That value is the sentinel that turns into NULL here.
            If b_document.DocumentDate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("DocumentDate"), System.Data.DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DocumentDate"), System.Data.DbType.DateTime, b_document.DocumentDate)
            End If
        End If

        ' Each parameter is added under the same condition that added its SET assignment, which
        ' keeps placeholders and parameters in step.
        If b_document.ReferenceNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ReferenceNo"), System.Data.DbType.String, b_document.ReferenceNo)
        End If

        If b_document.IssuedBy IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("IssuedBy"), System.Data.DbType.String, b_document.IssuedBy)
        End If

        If b_document.Value.HasValue = True Then
            ' Decimal.MinValue is the sentinel for NULL on decimal columns, in the same way
            ' Integer.MinValue is used above.
            If b_document.Value.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Value"), System.Data.DbType.Decimal, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Value"), System.Data.DbType.Decimal, b_document.Value)
            End If
        End If

        If b_document.ExpiryDate.HasValue = True Then
            If b_document.ExpiryDate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), System.Data.DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ExpiryDate"), System.Data.DbType.DateTime, b_document.ExpiryDate)
            End If
        End If

        If b_document.LienAmount.HasValue = True Then
            If b_document.LienAmount.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LienAmount"), System.Data.DbType.Decimal, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LienAmount"), System.Data.DbType.Decimal, b_document.LienAmount)
            End If
        End If

        If b_document.Path IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Path"), System.Data.DbType.String, b_document.Path)
        End If

        If b_document.CreatedBy.HasValue = True Then
            If b_document.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), System.Data.DbType.Int32, b_document.CreatedBy)
            End If
        End If

        If b_document.CreatedOn.HasValue = True Then
            If b_document.CreatedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), System.Data.DbType.DateTime, b_document.CreatedOn)
            End If
        End If

        If b_document.LastModifiedBy.HasValue = True Then
            If b_document.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), System.Data.DbType.Int32, b_document.LastModifiedBy)
            End If
        End If

        If b_document.LastModifiedOn.HasValue = True Then
            If b_document.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.DateTime, b_document.LastModifiedOn)
            End If
        End If

        If b_document.ValidFileName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ValidFileName"), System.Data.DbType.String, b_document.ValidFileName)
        End If

        If b_document.PmiEdlDetailId.HasValue = True Then
            If b_document.PmiEdlDetailId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), System.Data.DbType.Int32, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PmiEdlDetailId"), System.Data.DbType.Int32, b_document.PmiEdlDetailId)
            End If
        End If

        If b_document.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), System.Data.DbType.String, b_document.Remarks)
        End If

        If b_document.ReleaseDate.HasValue = True Then
            If b_document.ReleaseDate.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("ReleaseDate"), System.Data.DbType.DateTime, System.DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ReleaseDate"), System.Data.DbType.DateTime, b_document.ReleaseDate)
            End If
        End If

        ' The key parameter is bound only when the key-based where clause was generated. With
        ' caller criteria, the SQL has no DocumentId placeholder, so no parameter is needed.
        If String.IsNullOrEmpty(criteria) = True Then
            db.AddInParameter(cmd, db.BuildParameterName("DocumentId"), System.Data.DbType.Int32, b_document.DocumentId)
        End If

        Dim rowAffected As Integer

        ' Execute the query.
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed. A DocumentId that matches no
                ' row gives 0, not an error.
                rowAffected = db.ExecuteNonQuery(cmd)
            Else
                rowAffected = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed here only when no transaction owns it.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = System.Data.ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return rowAffected
    End Function
#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the single row whose DocumentId equals the entity's DocumentId, on the default
    ''' connection.
    ''' </summary>
    Public Shared Function Delete(ByVal b_document As Pelravia.Bank.Model.b_document) As Integer
        Dim RowsAffected As Integer = Delete(b_document, Nothing, Nothing, String.Empty)
        Return RowsAffected
    End Function


    Public Shared Function Delete(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim RowsAffected As Integer = Delete(b_document, Nothing, transaction, String.Empty)
        Return RowsAffected
    End Function


    Public Shared Function Delete(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Delete(b_document, Nothing, transaction, connectionStringName)
        Return RowsAffected
    End Function

    ''' <summary>
    ''' Deletes by criteria with no entity. The criteria must be non-empty: an empty value sends the
    ''' full overload down the key path, which reads DocumentId from the Nothing entity.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return RowsAffected
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim RowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return RowsAffected
    End Function


    ''' <summary>
    ''' When criteria is empty, the key comes from b_document.DocumentId. Otherwise the criteria
    ''' text follows "where" word for word and may remove many rows. Returns the number of rows
    ''' deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal b_document As Pelravia.Bank.Model.b_document, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer


        ' Create the database object, passing the connection string name from 
        ' the application configuration file to the factory.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Components.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create a command to delete the records
        Dim cmd As System.Data.Common.DbCommand

        ' Create the SQL query and add parameter placeholders for the values.
        Dim sql As New System.Text.StringBuilder()
        sql.AppendFormat("delete from b_document")
        If String.IsNullOrEmpty(criteria) = True Then
            ' With no criteria, the text becomes "delete from b_document where DocumentId =  "
            ' followed by the prefixed parameter name, which is bound further down.
            sql.AppendFormat(" where DocumentId =  {0}", db.BuildParameterName("DocumentId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Add parameters.

        If String.IsNullOrEmpty(criteria) = True Then
            ' Bound only on the key path, matching the placeholder written into the SQL above.
            db.AddInParameter(cmd, db.BuildParameterName("DocumentId"), System.Data.DbType.Int32, b_document.DocumentId)
        End If

        Dim RowsAffected As Integer

        ' Execute the query.
        Try
            If transaction Is Nothing Then
                RowsAffected = db.ExecuteNonQuery(cmd)
            Else
                RowsAffected = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing Then
                    If cmd.Connection.State = System.Data.ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return RowsAffected
    End Function
#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Selects every column, with an optional where clause built from the caller's text. Empty or
    ''' Nothing criteria returns every row in the table. The reader goes to BuildList, and the
    ''' Finally block closes it even when BuildList throws part way through.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_document)

        Dim sql As String = "select * from b_document"
        If String.IsNullOrEmpty(criteria) = False Then
            sql = sql & " where " & criteria
        End If

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Components.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As System.Data.IDataReader = Nothing
        Try
            ' The command is run as plain text with no parameters, so any values in the filter
            ' must already be written into criteria.
            reader = db.ExecuteReader(System.Data.CommandType.Text, sql)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If reader IsNot Nothing Then
                If reader.IsClosed = False Then
                    reader.Close()
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Returns every row from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_document)
        Dim b_documentList As List(Of Pelravia.Bank.Model.b_document) = Retrieve(String.Empty, String.Empty)
        Return b_documentList
    End Function


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_document)
        Dim b_documentList As List(Of Pelravia.Bank.Model.b_document) = Retrieve(criteria, String.Empty)
        Return b_documentList
    End Function

    Public Shared Function RetrieveByKey(ByVal documentid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_document
        ' The key is formatted into the criteria, so 15 becomes "DocumentId = 15". The first
        ' matching row is returned, or Nothing when none match.
        Dim b_documentList As List(Of Pelravia.Bank.Model.b_document) = Retrieve(String.Format("DocumentId = {0}", documentid), connectionStringName)
        If b_documentList.Count = 0 Then
            Return Nothing
        End If
        Return b_documentList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal documentid As Integer) As Pelravia.Bank.Model.b_document
        Dim b_document As Pelravia.Bank.Model.b_document = RetrieveByKey(documentid, String.Empty)
        Return b_document
    End Function
#End Region

#Region "Load Methods"

    ''' <summary>
    ''' Reads the reader forward and builds one new entity per row. A DBNull column is skipped, so
    ''' that property keeps its default. The reader must expose every listed column by name, which
    ''' select * provides. Each Object value from the reader is turned into the property type by
    ''' Visual Basic's implicit conversion. The reader is not closed here; Retrieve closes it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.IDataReader) As List(Of Pelravia.Bank.Model.b_document)
        Dim b_documentList As List(Of Pelravia.Bank.Model.b_document) = New List(Of Pelravia.Bank.Model.b_document)
        While dataReader.Read()
            Dim b_document As Pelravia.Bank.Model.b_document = New Pelravia.Bank.Model.b_document

            ' DocumentId is read here even though Insert and Update never write it, so retrieved
            ' entities carry their key for later Update or Delete calls.
            If IsDBNull(dataReader("DocumentId")) = False Then
                b_document.DocumentId = dataReader("DocumentId")
            End If


            If IsDBNull(dataReader("DocumentTypeId")) = False Then
                b_document.DocumentTypeId = dataReader("DocumentTypeId")
            End If


            If IsDBNull(dataReader("AccountId")) = False Then
                b_document.AccountId = dataReader("AccountId")
            End If


            If IsDBNull(dataReader("DocumentDate")) = False Then
                b_document.DocumentDate = dataReader("DocumentDate")
            End If


            If IsDBNull(dataReader("ReferenceNo")) = False Then
                b_document.ReferenceNo = dataReader("ReferenceNo")
            End If


            If IsDBNull(dataReader("IssuedBy")) = False Then
                b_document.IssuedBy = dataReader("IssuedBy")
            End If


            If IsDBNull(dataReader("Value")) = False Then
                b_document.Value = dataReader("Value")
            End If


            If IsDBNull(dataReader("ExpiryDate")) = False Then
                b_document.ExpiryDate = dataReader("ExpiryDate")
            End If


            If IsDBNull(dataReader("LienAmount")) = False Then
                b_document.LienAmount = dataReader("LienAmount")
            End If


            If IsDBNull(dataReader("Path")) = False Then
                b_document.Path = dataReader("Path")
            End If


            If IsDBNull(dataReader("CreatedBy")) = False Then
                b_document.CreatedBy = dataReader("CreatedBy")
            End If


            If IsDBNull(dataReader("CreatedOn")) = False Then
                b_document.CreatedOn = dataReader("CreatedOn")
            End If


            If IsDBNull(dataReader("LastModifiedBy")) = False Then
                b_document.LastModifiedBy = dataReader("LastModifiedBy")
            End If


            If IsDBNull(dataReader("LastModifiedOn")) = False Then
                b_document.LastModifiedOn = dataReader("LastModifiedOn")
            End If


            If IsDBNull(dataReader("ValidFileName")) = False Then
                b_document.ValidFileName = dataReader("ValidFileName")
            End If


            If IsDBNull(dataReader("PmiEdlDetailId")) = False Then
                b_document.PmiEdlDetailId = dataReader("PmiEdlDetailId")
            End If


            If IsDBNull(dataReader("Remarks")) = False Then
                b_document.Remarks = dataReader("Remarks")
            End If


            If IsDBNull(dataReader("ReleaseDate")) = False Then
                b_document.ReleaseDate = dataReader("ReleaseDate")
            End If

            b_documentList.Add(b_document)
        End While
        Return b_documentList
    End Function


#End Region

#Region "ToObject & ToDataTable Methods"

    ''' <summary>
    ''' Maps DataTable rows onto new entities by reflection, matching each public property of
    ''' b_document to a column with the same name. The table must contain a column for every
    ''' property, or the lookup by name fails. An empty table returns Nothing, not an empty list, so
    ''' callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_document)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim b_documentList As List(Of Pelravia.Bank.Model.b_document) = New List(Of Pelravia.Bank.Model.b_document)

        Dim b_document As Pelravia.Bank.Model.b_document = New Pelravia.Bank.Model.b_document()
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim Props() As System.Reflection.PropertyInfo = b_document.GetType().GetProperties()
        For Each dr As DataRow In dt.Rows
            b_document = New Pelravia.Bank.Model.b_document()
            For Each pr As System.Reflection.PropertyInfo In Props
                ' DBNull cells are stored as Nothing on the property.
                If dr(pr.Name) Is DBNull.Value Then
                    pr.SetValue(b_document, Nothing, Nothing)
                Else
                    ' The cell object is assigned as it is. Its type must fit the property type,
                    ' because SetValue does not convert between numeric types.
                    pr.SetValue(b_document, dr(pr.Name), Nothing)
                End If
            Next
            b_documentList.Add(b_document)
        Next
        b_document = Nothing
        Props = Nothing
        Return b_documentList
    End Function


    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per entity. An empty list
    ''' returns Nothing. The columns come from the runtime type of the first element.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_documentList As List(Of Pelravia.Bank.Model.b_document)) As DataTable
        If b_documentList.Count = 0 Then
            Return Nothing
        End If
        Dim Props() As System.Reflection.PropertyInfo = b_documentList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        For i As Integer = 0 To Props.Length - 1
            Dim pr As System.Reflection.PropertyInfo = Props(i)
            ' A DataColumn cannot hold a Nullable type, so generic properties are unwrapped to
            ' their inner type. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
            ' stripped of brackets to give "System.Int32". Type.GetType then resolves it without
            ' throwing and ignoring case.
            If pr.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pr.Name, Type.GetType(pr.PropertyType.ToString().Substring(pr.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))
            End If
        Next

        Dim dr As DataRow
        For j As Integer = 0 To b_documentList.Count - 1
            Dim b_document As Pelravia.Bank.Model.b_document = b_documentList(j)
            dr = dt.NewRow()
            For i As Integer = 0 To Props.Length - 1
                Dim pr As System.Reflection.PropertyInfo = Props(i)
                ' A property that is Nothing is stored as DBNull, the DataTable's marker for an
                ' empty cell. This keeps the round trip through ToListOfObjects consistent.
                If pr.GetValue(b_document, Nothing) Is Nothing Then
                    dr(pr.Name) = DBNull.Value
                Else
                    dr(pr.Name) = pr.GetValue(b_document, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        Props = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
