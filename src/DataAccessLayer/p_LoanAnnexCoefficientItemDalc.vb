Namespace DataAccessLayer
''' <summary>
''' Static data access for the p_LoanAnnexCoefficientItem table, with no instance state. Each public
''' overload fills in defaults and forwards to one full Insert, Update or Delete method. Those
''' methods build parameterised SQL text, choose a database from a connection string name, and run
''' the command either on its own or inside a caller's DbTransaction. Retrieve and RetrieveByKey
''' read rows back into model objects through BuildList, and two reflection helpers convert between
''' model lists and DataTables.
''' </summary>
Public Class p_LoanAnnexCoefficientItemDalc
    ''' <summary>
    ''' Uses the configured default connection string and no transaction. The new identity value is
    ''' computed but not returned, because Nothing is passed in place of the ByRef key argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)
        Insert(p_loanannexcoefficientitem, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the single-argument form but against the named connection string. An empty or
    ''' Nothing name still falls back to the configured default inside the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal connectionStringName As String)
        Insert(p_loanannexcoefficientitem, Nothing, connectionStringName, Nothing)
     End Sub

    ''' <summary>
    ''' Writes the generated identity of the new row back into the caller's variable through the
    ''' ByRef parameter. Callers that need the new key for child rows should use this form or
    ''' another one that takes LoanAnnexCoefficientItemId.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByRef LoanAnnexCoefficientItemId As Int32)
        Insert(p_loanannexcoefficientitem, Nothing, String.Empty, LoanAnnexCoefficientItemId)
     End Sub

    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal connectionStringName As String, ByRef LoanAnnexCoefficientItemId As Int32)
        Insert(p_loanannexcoefficientitem, Nothing, connectionStringName, LoanAnnexCoefficientItemId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and returns the new key. The connection is left open,
    ''' because the transaction owns it.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction, ByRef LoanAnnexCoefficientItemId As Int32)
        Insert(p_loanannexcoefficientitem, transaction, String.Empty, LoanAnnexCoefficientItemId)
    End Sub

    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(p_loanannexcoefficientitem, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(p_loanannexcoefficientitem, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Every Insert overload ends here. The method builds a single INSERT followed by "select
    ''' scope_identity()", binds all ten non-key columns, and stores the identity of the inserted
    ''' row in LoanAnnexCoefficientItemId. The key column itself is never written, so the database
    ''' must generate it.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef LoanAnnexCoefficientItemId As Int32)
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' An empty or Nothing name selects the connection string named by
        ' ConfigManager.ConnectionStringName. Any other value is passed to DatabaseFactory as the
        ' configured name, and an unknown name makes CreateDatabase throw before any SQL is built.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand
        Dim value As Object
        Dim sqlCommand As New System.Text.StringBuilder()
        ' The column list and the values list must stay in the same order and have the same count.
        ' Adding a column means appending it in both places and binding a parameter with the same
        ' name below.
        sqlCommand.Append("insert into p_LoanAnnexCoefficientItem(")
        sqlCommand.Append("[LoanAnnexCoefficientHeadId], [CoefficientItemId], [Caption], [SeqNo], [ConstantId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example
        ' "@LoanAnnexCoefficientHeadId" on SQL Server. The same call is repeated when the
        ' parameter is added, so the placeholder in the text and the bound name always agree.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanAnnexCoefficientHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CoefficientItemId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Caption"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ConstantId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending "select scope_identity()" to the same batch makes ExecuteScalar return the
        ' identity created by this INSERT in the same scope. That value becomes the ByRef key
        ' below.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Each nullable property that is Nothing is stored as DBNull.Value, so the column receives
        ' SQL NULL. A null-free column in the table would then reject the insert.
        If (p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId IsNot Nothing) Then
            value = p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientHeadId"), DbType.Int32, value)
        If (p_loanannexcoefficientitem.CoefficientItemId IsNot Nothing) Then
            value = p_loanannexcoefficientitem.CoefficientItemId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, value)
        ' Caption and Remarks are strings, so only Nothing becomes NULL. An empty string is
        ' inserted as an empty string.
        If (p_loanannexcoefficientitem.Caption IsNot Nothing) Then
            value = p_loanannexcoefficientitem.Caption
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, value)
        If (p_loanannexcoefficientitem.SeqNo IsNot Nothing) Then
            value = p_loanannexcoefficientitem.SeqNo
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, value)
        If (p_loanannexcoefficientitem.ConstantId IsNot Nothing) Then
            value = p_loanannexcoefficientitem.ConstantId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, value)
        If (p_loanannexcoefficientitem.Remarks IsNot Nothing) Then
            value = p_loanannexcoefficientitem.Remarks
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, value)
        If (p_loanannexcoefficientitem.CreatedBy IsNot Nothing) Then
            value = p_loanannexcoefficientitem.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
        ' A CreatedOn of DateTime.MinValue is treated like an unset date and stored as NULL, as is
        ' Nothing. For example, a model built with CreatedOn = New DateTime() inserts NULL rather
        ' than year 1.
        If (p_loanannexcoefficientitem.CreatedOn IsNot Nothing AndAlso p_loanannexcoefficientitem.CreatedOn.Value <> DateTime.MinValue) Then
            value = p_loanannexcoefficientitem.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
        If (p_loanannexcoefficientitem.LastModifiedBy IsNot Nothing) Then
            value = p_loanannexcoefficientitem.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
        If (p_loanannexcoefficientitem.LastModifiedOn IsNot Nothing AndAlso p_loanannexcoefficientitem.LastModifiedOn.Value <> DateTime.MinValue) Then
            value = p_loanannexcoefficientitem.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
        ' With no transaction, Enterprise Library opens and uses its own connection. With a
        ' transaction, the command runs on the transaction's connection, so it commits or rolls
        ' back with the rest of the caller's work. CInt fails if the scalar comes back as DBNull.
        Try
            If (transaction Is Nothing) Then
                LoanAnnexCoefficientItemId = CInt(db.ExecuteScalar(dbCommand))
            Else
                LoanAnnexCoefficientItemId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch exp As Exception
            Throw exp
        Finally
            ' The connection is closed only when this method created it. A caller-supplied
            ' transaction keeps its connection open, because the caller must still commit or roll
            ' back on it.
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Updates the row whose key is the model's LoanAnnexCoefficientItemId, using the default
    ''' connection and no transaction. Returns the affected row count.
    ''' </summary>
    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem) As Integer
        Return Update(p_loanannexcoefficientitem, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(p_loanannexcoefficientitem, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(p_loanannexcoefficientitem, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With a criteria string the key is ignored, and the criteria text is used verbatim after
    ''' "where". Every row it matches receives the same values.
    ''' </summary>
    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal criteria As String) As Integer
        Return Update(p_loanannexcoefficientitem, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(p_loanannexcoefficientitem, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(p_loanannexcoefficientitem, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Every Update overload ends here. Only properties that are not Nothing appear in the SET
    ''' clause, so Nothing means "leave this column unchanged". Int32.MinValue or DateTime.MinValue
    ''' means "set this column to NULL". Returns the number of rows affected, or 0 when nothing was
    ''' set.
    ''' </summary>
    Public Shared Function Update(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand
        Dim sqlCommand As New System.Text.StringBuilder()

        ' Each block adds a ", " separator only when text already exists. For example, with only
        ' Caption and SeqNo set, the clause becomes "Caption = @Caption, SeqNo = @SeqNo".
        If (p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LoanAnnexCoefficientHeadId = {0}", db.BuildParameterName("LoanAnnexCoefficientHeadId"))
        End If
        If (p_loanannexcoefficientitem.CoefficientItemId IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CoefficientItemId = {0}", db.BuildParameterName("CoefficientItemId"))
        End If
        If (p_loanannexcoefficientitem.Caption IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If
        If (p_loanannexcoefficientitem.SeqNo IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
        End If
        If (p_loanannexcoefficientitem.ConstantId IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ConstantId = {0}", db.BuildParameterName("ConstantId"))
        End If
        If (p_loanannexcoefficientitem.Remarks IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If (p_loanannexcoefficientitem.CreatedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, a MinValue date is not skipped here. It is still listed in the SET clause
        ' and is bound as NULL further down.
        If (p_loanannexcoefficientitem.CreatedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (p_loanannexcoefficientitem.LastModifiedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (p_loanannexcoefficientitem.LastModifiedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set. The method returns 0 without
        ' opening a connection, so a returned 0 can mean either "no columns given" or "no rows
        ' matched".
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria the statement targets the single row with the model's key. The key
        ' parameter is bound later, under the same condition.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  LoanAnnexCoefficientItemId = {0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set " prefix is inserted at the front only after the emptiness check
        ' above. The check therefore sees only the assignments. Example result: "update
        ' p_LoanAnnexCoefficientItem set Caption = @Caption  where  LoanAnnexCoefficientItemId =
        ' @LoanAnnexCoefficientItemId".
        sqlCommand.Insert(0, "update p_LoanAnnexCoefficientItem set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under the same IsNot Nothing conditions that built the SET clause,
        ' so each placeholder in the text has exactly one bound value. Changing one list without
        ' the other leaves an unbound or unused parameter.
        If (p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId IsNot Nothing) Then
            ' Int32.MinValue works as the marker for clearing a column. For example, ConstantId =
            ' Int32.MinValue writes NULL, while ConstantId = 0 writes 0.
            If (p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientHeadId"), DbType.Int32, p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId)
            End If
        End If
        If (p_loanannexcoefficientitem.CoefficientItemId IsNot Nothing) Then
            If (p_loanannexcoefficientitem.CoefficientItemId = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CoefficientItemId"), DbType.Int32, p_loanannexcoefficientitem.CoefficientItemId)
            End If
        End If
        ' Strings have no clearing marker here. A non-Nothing Caption or Remarks, including an
        ' empty string, is written as given, so these columns cannot be set to NULL through
        ' Update.
        If (p_loanannexcoefficientitem.Caption IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, p_loanannexcoefficientitem.Caption)
        End If
        If (p_loanannexcoefficientitem.SeqNo IsNot Nothing) Then
            If (p_loanannexcoefficientitem.SeqNo = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_loanannexcoefficientitem.SeqNo)
            End If
        End If
        If (p_loanannexcoefficientitem.ConstantId IsNot Nothing) Then
            If (p_loanannexcoefficientitem.ConstantId = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ConstantId"), DbType.Int32, p_loanannexcoefficientitem.ConstantId)
            End If
        End If
        If (p_loanannexcoefficientitem.Remarks IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loanannexcoefficientitem.Remarks)
        End If
        If (p_loanannexcoefficientitem.CreatedBy IsNot Nothing) Then
            If (p_loanannexcoefficientitem.CreatedBy = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loanannexcoefficientitem.CreatedBy)
            End If
        End If
        If (p_loanannexcoefficientitem.CreatedOn IsNot Nothing) Then
            If (p_loanannexcoefficientitem.CreatedOn = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loanannexcoefficientitem.CreatedOn)
            End If
        End If
        If (p_loanannexcoefficientitem.LastModifiedBy IsNot Nothing) Then
            If (p_loanannexcoefficientitem.LastModifiedBy = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loanannexcoefficientitem.LastModifiedBy)
            End If
        End If
        If (p_loanannexcoefficientitem.LastModifiedOn IsNot Nothing) Then
            If (p_loanannexcoefficientitem.LastModifiedOn = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loanannexcoefficientitem.LastModifiedOn)
            End If
        End If
        ' The key is bound only in the key-based form. When criteria are given, the model's
        ' LoanAnnexCoefficientItemId has no effect.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, p_loanannexcoefficientitem.LoanAnnexCoefficientItemId)
        End If
        ' ExecuteNonQuery returns the affected row count. In the key-based form that count is 1
        ' when the row exists and 0 when it does not.
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
   
    ''' <summary>
    ''' Deletes the row whose key matches the model's LoanAnnexCoefficientItemId. Only that property
    ''' of the model is read.
    ''' </summary>
    Public Shared Function Delete(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem) As Integer

        Return Delete(p_loanannexcoefficientitem, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(p_loanannexcoefficientitem, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(p_loanannexcoefficientitem, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matched by the criteria text, which is placed after "where" unchanged. No
    ''' model is needed, so Nothing is passed for it.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Every Delete overload ends here. When criteria are empty, the model must not be Nothing,
    ''' because its key is read to bind the parameter. When criteria are given, the model is
    ''' ignored. Returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal p_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New System.Text.StringBuilder()
        sqlCommand.AppendFormat("delete from p_LoanAnnexCoefficientItem")
        ' Exactly one WHERE form is used, so the statement is never issued without a condition.
        ' The key placeholder is bound two steps below under the same test.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where LoanAnnexCoefficientItemId =  {0}", db.BuildParameterName("LoanAnnexCoefficientItemId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanAnnexCoefficientItemId"), DbType.Int32, p_loanannexcoefficientitem.LoanAnnexCoefficientItemId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            ' Closes a connection that this call opened, and leaves any transaction's connection
            ' to its owner.
            If (transaction Is Nothing) Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Reads rows with "select *", optionally followed by " where " and the caller's criteria text,
    ''' and maps each row through BuildList. An empty criteria returns the whole table, and no
    ''' matching rows gives an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        Dim sqlQuery As String = "select * from p_LoanAnnexCoefficientItem"
        If (Not (String.IsNullOrEmpty(criteria))) Then
            sqlQuery += " where " + criteria
        End If

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbDataReader As System.Data.Common.DbDataReader = Nothing

        Try
            ' The reader is fully consumed inside BuildList before the Finally runs. Returning the
            ' list from inside Try is therefore safe with respect to the reader being closed
            ' afterwards.
            dbDataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), System.Data.Common.DbDataReader)
            Return BuildList(dbDataReader)
        Catch exp As Exception
            Throw exp
        Finally
            ' The reader is Nothing if ExecuteReader itself threw. Otherwise it is closed if still
            ' open, which also releases its connection in the usual Enterprise Library reader
            ' handling.
            If (Not (dbDataReader) Is Nothing) Then
                If (Not (dbDataReader.IsClosed)) Then
                    dbDataReader.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns every row of the table from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Looks up one row by key through Retrieve. For example, key 42 becomes the criteria
    ''' "LoanAnnexCoefficientItemId = 42". The key is an Integer, so only digits and a sign can
    ''' reach the SQL text.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loanannexcoefficientitemid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem

        Dim p_loanannexcoefficientitemList As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem) = Retrieve(String.Format("LoanAnnexCoefficientItemId = {0}", loanannexcoefficientitemid), connectionStringName)

        ' Returns Nothing when no row has the key. Otherwise it returns the first row read, which
        ' is the only one if the key is unique.
        If (p_loanannexcoefficientitemList.Count = 0) Then
            Return Nothing
        Else
            Return p_loanannexcoefficientitemList(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(loanannexcoefficientitemid As Integer) As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem
        Return RetrieveByKey(loanannexcoefficientitemid, String.Empty)
    End Function
    ''' <summary>
    ''' Maps each reader row to a new model object by column name. Every listed column must exist in
    ''' the result set, or the reader indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        Dim p_loanannexcoefficientitemList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        ' Read advances one row per loop and returns False at the end, so an empty result yields
        ' an empty list.
        While dataReader.Read()
            Dim p_loanannexcoefficientitem As New Pelravia.Bank.Model.p_LoanAnnexCoefficientItem
            ' DBNull columns are skipped, leaving the property at whatever value a new model
            ' object starts with. Non-null values are cast to the exact .NET type, so a column
            ' type change breaks the cast here.
            If (Not IsDBNull(dataReader("LoanAnnexCoefficientItemId"))) Then
                p_loanannexcoefficientitem.LoanAnnexCoefficientItemId = CType(dataReader("LoanAnnexCoefficientItemId"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("LoanAnnexCoefficientHeadId"))) Then
                p_loanannexcoefficientitem.LoanAnnexCoefficientHeadId = CType(dataReader("LoanAnnexCoefficientHeadId"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("CoefficientItemId"))) Then
                p_loanannexcoefficientitem.CoefficientItemId = CType(dataReader("CoefficientItemId"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("Caption"))) Then
                p_loanannexcoefficientitem.Caption = CType(dataReader("Caption"), System.String)
            End If
            If (Not IsDBNull(dataReader("SeqNo"))) Then
                p_loanannexcoefficientitem.SeqNo = CType(dataReader("SeqNo"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("ConstantId"))) Then
                p_loanannexcoefficientitem.ConstantId = CType(dataReader("ConstantId"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("Remarks"))) Then
                p_loanannexcoefficientitem.Remarks = CType(dataReader("Remarks"), System.String)
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                p_loanannexcoefficientitem.CreatedBy = CType(dataReader("CreatedBy"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                p_loanannexcoefficientitem.CreatedOn = CType(dataReader("CreatedOn"), System.DateTime)
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                p_loanannexcoefficientitem.LastModifiedBy = CType(dataReader("LastModifiedBy"), System.Int32)
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                p_loanannexcoefficientitem.LastModifiedOn = CType(dataReader("LastModifiedOn"), System.DateTime)
            End If

            p_loanannexcoefficientitemList.Add(p_loanannexcoefficientitem)
        End While

        Return p_loanannexcoefficientitemList

    End Function

    ''' <summary>
    ''' Converts a DataTable to model objects by reflection, matching each public property to a
    ''' column of the same name. Returns Nothing, not an empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)

        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim p_loanannexcoefficientitemList As New System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)
        Dim p_loanannexcoefficientitem As New Pelravia.Bank.Model.p_LoanAnnexCoefficientItem
        ' Properties are read once from a throwaway instance and reused for every row. The
        ' instance is replaced at the top of each loop pass, so every row gets its own object.
        Dim properties As System.Reflection.PropertyInfo() = p_loanannexcoefficientitem.GetType().GetProperties()
        Dim i As Integer = 0

        Do While (i < dt.Rows.Count)

            Dim dr As DataRow = dt.Rows(i)
            p_loanannexcoefficientitem = New Pelravia.Bank.Model.p_LoanAnnexCoefficientItem()
            For Each [property] As System.Reflection.PropertyInfo In properties

                ' Every public property must have a same-named column, or the DataRow indexer
                ' throws. DBNull becomes Nothing, and other values are assigned as stored, so a
                ' column's type must be assignable to the property's type.
                If (dr([property].Name) Is DBNull.Value) Then
                    [property].SetValue(p_loanannexcoefficientitem, Nothing, Nothing)
                Else
                    [property].SetValue(p_loanannexcoefficientitem, dr([property].Name), Nothing)
                End If
            Next
            p_loanannexcoefficientitemList.Add(p_loanannexcoefficientitem)
            i = (i + 1)
        Loop
        ' Clearing these locals after the loop does not affect the list that is returned.
        p_loanannexcoefficientitem = Nothing
        properties = Nothing

        Return p_loanannexcoefficientitemList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's type, then one
    ''' row per item. Returns Nothing for an empty list. The list itself must not be Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_loanannexcoefficientitemList As System.Collections.Generic.List(Of Pelravia.Bank.Model.p_LoanAnnexCoefficientItem)) As System.Data.DataTable

        If (p_loanannexcoefficientitemList.Count = 0) Then
            Return Nothing
        End If

        Dim properties As System.Reflection.PropertyInfo() = p_loanannexcoefficientitemList.Item(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable(Of T) as its type, so the type argument is taken
            ' from the type's name. For example, "System.Nullable`1[System.Int32]" is cut at "["
            ' to "[System.Int32]", and the brackets are stripped to give "System.Int32". That name
            ' is resolved with throwOnError False and ignoreCase True.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i = i + 1
        End While
        i = 0
        While i < p_loanannexcoefficientitemList.Count
            Dim tp_loanannexcoefficientitem As Pelravia.Bank.Model.p_LoanAnnexCoefficientItem = p_loanannexcoefficientitemList.Item(i)
            ' Each item gets a fresh row, filled property by property using the same property
            ' order as the columns.
            dr = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties

                ' Properties that are Nothing are stored as DBNull.Value, because a DataRow
                ' represents missing values that way. Other values are copied into the column of
                ' the same name.
                If ([property].GetValue(tp_loanannexcoefficientitem, Nothing) Is Nothing) Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(tp_loanannexcoefficientitem, Nothing)
                End If
            Next

            ' The row is added only after all of its columns are filled, so the table never holds
            ' a half-populated row.
            dt.Rows.Add(dr)
            i = (i + 1)
        End While
        dr = Nothing
        properties = Nothing

        Return dt
    End Function

End Class
End Namespace
