Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Every member is Shared, and each public operation ends in one full overload. That overload
''' resolves a Database from a connection string name, builds SQL text for x_DailyClientBatchTrans
''' with placeholders from BuildParameterName, binds values with AddInParameter under those same
''' names, and runs the command either on its own connection or inside a DbTransaction the caller
''' supplies and still owns.
''' </summary>
Public Class x_DailyClientBatchTransDalc

#Region "Insert - Overloaded Methods"

    ''' <summary>
    ''' Nothing is passed for the ByRef key argument. That argument is not a variable, so VB hands
    ''' the main Insert a temporary: the identity value it assigns is lost and this caller never
    ''' sees the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Insert(x_dailyclientbatchtrans, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the single-argument form, but the connection string name chooses the database. The
    ''' generated key is again discarded through the Nothing argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal connectionStringName As String)
        Insert(x_dailyclientbatchtrans, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' The caller's variable goes straight through to the ByRef parameter of the main Insert. After
    ''' a successful call it holds the value returned by scope_identity() for the row just written.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByRef DailyClientBatchTransId As Int32)
        Insert(x_dailyclientbatchtrans, Nothing, String.Empty, DailyClientBatchTransId)
    End Sub

    ''' <summary>
    ''' Combines a named connection string with key return. The ByRef variable is filled the same
    ''' way as in the overload that takes only the key.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal connectionStringName As String, ByRef DailyClientBatchTransId As Int32)
        Insert(x_dailyclientbatchtrans, Nothing, connectionStringName, DailyClientBatchTransId)
    End Sub

    ''' <summary>
    ''' The insert runs on the transaction's connection and the key comes back before the caller
    ''' commits or rolls back. The finally block of the main Insert leaves that connection open, so
    ''' the caller can go on issuing commands in the same transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction, ByRef DailyClientBatchTransId As Int32)
        Insert(x_dailyclientbatchtrans, transaction, String.Empty, DailyClientBatchTransId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction and also accepts a connection string name. The new key
    ''' is dropped because Nothing is passed for the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(x_dailyclientbatchtrans, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Transactional insert that ignores the generated key. The default connection string name is
    ''' used, because String.Empty triggers the fallback in the main Insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(x_dailyclientbatchtrans, transaction, String.Empty, Nothing)
    End Sub

#End Region

#Region "Insert Method"

    ''' <summary>
    ''' Builds a fixed INSERT naming all eighteen writable columns and binds one parameter per
    ''' column, writing DBNull where the model has no value. It then executes the INSERT and a
    ''' scope_identity() select as one batch with ExecuteScalar, so a single round trip both stores
    ''' the row and returns its new identity through the ByRef argument. DailyClientBatchTransId
    ''' itself is never written.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef DailyClientBatchTransId As Int32)
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. Every full
        ' overload in the class resolves its database with this same rule, so callers can pass
        ' String.Empty to mean "use the configured default".
        If connectionStringName Is Nothing OrElse connectionStringName.Length = 0 Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand
        Dim strInsert As New System.Text.StringBuilder
        ' The column list and the placeholder list that follows are matched by position. A column
        ' added, removed or reordered here must get the same change in the AppendFormat calls
        ' below, or values land in the wrong columns or the statement fails.
        strInsert.Append("insert into x_DailyClientBatchTrans(")
        strInsert.Append("[BatchNumber], [AccountId], [AgentClientId], [AccountHeadId], [TransactionDate], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [OrgElementId], [Remarks], [PassFlag], [IsHostEntry], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        strInsert.Append(") values( ")
        ' Placeholder names come from BuildParameterName, the same call used when the parameters
        ' are added. The prefix the provider expects is then applied identically in the SQL text
        ' and in the parameter collection.
        strInsert.AppendFormat("{0}", db.BuildParameterName("BatchNumber"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("AgentClientId"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("ModeOfTransactionCode"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("TransactionDescriptionId"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("OrgElementId"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("PassFlag"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("IsHostEntry"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        strInsert.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        strInsert.Append(")")
        ' scope_identity() is part of the same command text, so it sees the identity produced by
        ' this INSERT in this scope. Its value becomes the scalar result that ExecuteScalar
        ' returns.
        strInsert.Append(" select scope_identity()")

        ' The command is created from the finished text. Parameters are attached afterwards, and
        ' each name must match a placeholder in that text.
        dbCommand = db.GetSqlStringCommand(strInsert.ToString())

        ' executeScalar is only a reusable holder for each parameter value in turn. It is
        ' reassigned before every AddInParameter call, so no value carries over from one column to
        ' the next.
        Dim executeScalar As Object
        ' A nullable field with no value is sent as DBNull, which stores NULL in the column. A
        ' field with a value is boxed as its underlying Int32 and sent as that number.
        If x_dailyclientbatchtrans.BatchNumber.HasValue Then
            executeScalar = x_dailyclientbatchtrans.BatchNumber
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.AccountId.HasValue Then
            executeScalar = x_dailyclientbatchtrans.AccountId
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.AgentClientId.HasValue Then
            executeScalar = x_dailyclientbatchtrans.AgentClientId
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.AccountHeadId.HasValue Then
            executeScalar = x_dailyclientbatchtrans.AccountHeadId
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, executeScalar)
        ' Date fields count DateTime.MinValue as "no date" as well as a missing value. A
        ' TransactionDate holding DateTime.MinValue is therefore stored as NULL rather than as
        ' that date.
        If x_dailyclientbatchtrans.TransactionDate.HasValue AndAlso x_dailyclientbatchtrans.TransactionDate.Value <> DateTime.MinValue Then
            executeScalar = x_dailyclientbatchtrans.TransactionDate
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, executeScalar)
        ' Only the three date fields are checked for MinValue in this method. Integer and decimal
        ' fields are written exactly as held whenever HasValue is true.
        If x_dailyclientbatchtrans.TransactionType.HasValue Then
            executeScalar = x_dailyclientbatchtrans.TransactionType
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, executeScalar)
        ' The amount is bound as DbType.Decimal. Any value present is passed through unchanged,
        ' and NULL is used only when the field is empty.
        If x_dailyclientbatchtrans.TransactionAmount.HasValue Then
            executeScalar = x_dailyclientbatchtrans.TransactionAmount
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, executeScalar)
        If x_dailyclientbatchtrans.ModeOfTransactionCode.HasValue Then
            executeScalar = x_dailyclientbatchtrans.ModeOfTransactionCode
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.TransactionDescriptionId.HasValue Then
            executeScalar = x_dailyclientbatchtrans.TransactionDescriptionId
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.OrgElementId.HasValue Then
            executeScalar = x_dailyclientbatchtrans.OrgElementId
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, executeScalar)
        ' Remarks is a reference type, so the test is against Nothing rather than HasValue. An
        ' empty string counts as a value and is stored as an empty string, not NULL.
        If x_dailyclientbatchtrans.Remarks IsNot Nothing Then
            executeScalar = x_dailyclientbatchtrans.Remarks
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, executeScalar)
        If x_dailyclientbatchtrans.PassFlag.HasValue Then
            executeScalar = x_dailyclientbatchtrans.PassFlag
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, executeScalar)
        ' IsHostEntry is bound as DbType.Boolean. True and False are both written, and NULL is
        ' written only when the field holds no value.
        If x_dailyclientbatchtrans.IsHostEntry.HasValue Then
            executeScalar = x_dailyclientbatchtrans.IsHostEntry
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsHostEntry"), DbType.Boolean, executeScalar)
        If x_dailyclientbatchtrans.EnteredBy.HasValue Then
            executeScalar = x_dailyclientbatchtrans.EnteredBy
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, executeScalar)
        If x_dailyclientbatchtrans.CreatedBy.HasValue Then
            executeScalar = x_dailyclientbatchtrans.CreatedBy
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, executeScalar)
        ' CreatedOn follows the same rule as TransactionDate. Both a missing value and
        ' DateTime.MinValue become NULL.
        If x_dailyclientbatchtrans.CreatedOn.HasValue AndAlso x_dailyclientbatchtrans.CreatedOn.Value <> DateTime.MinValue Then
            executeScalar = x_dailyclientbatchtrans.CreatedOn
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, executeScalar)
        If x_dailyclientbatchtrans.LastModifiedBy.HasValue Then
            executeScalar = x_dailyclientbatchtrans.LastModifiedBy
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, executeScalar)
        ' LastModifiedOn uses the same MinValue-or-missing test, so an unset audit date is stored
        ' as NULL.
        If x_dailyclientbatchtrans.LastModifiedOn.HasValue AndAlso x_dailyclientbatchtrans.LastModifiedOn.Value <> DateTime.MinValue Then
            executeScalar = x_dailyclientbatchtrans.LastModifiedOn
        Else
            executeScalar = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, executeScalar)

        Try
            If transaction Is Nothing Then
                ' The scalar is the scope_identity() result. CInt converts it to Int32 before it
                ' is stored in the ByRef key.
                DailyClientBatchTransId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ' With a transaction, the command runs on the transaction's connection. The insert
                ' and the returned key then belong to the caller's unit of work.
                DailyClientBatchTransId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is closed only when this method did not receive a transaction. A
            ' caller's transaction needs its connection to stay open until it commits or rolls
            ' back.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update - Overloaded Methods"

    ''' <summary>
    ''' Updates one row located by its DailyClientBatchTransId, using the default connection,
    ''' outside any transaction.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans) As Integer
        Return Update(x_dailyclientbatchtrans, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update on the caller's transaction. Passing Nothing as the criteria makes the main
    ''' Update build the WHERE clause from the entity's key.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(x_dailyclientbatchtrans, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update inside a transaction, with an explicit connection string name.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_dailyclientbatchtrans, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria replaces the key lookup and becomes the WHERE clause. Every row it matches receives
    ''' the same values from the entity.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal criteria As String) As Integer
        Return Update(x_dailyclientbatchtrans, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based update against the database named by connectionStringName.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_dailyclientbatchtrans, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based update inside the caller's transaction, using the default connection string
    ''' name.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(x_dailyclientbatchtrans, criteria, transaction, String.Empty)
    End Function

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Performs a partial update. Only fields that carry a value appear in the SET list, so fields
    ''' left empty in the entity keep their current column values. A MinValue sentinel on a field
    ''' writes NULL instead. The method returns the number of rows affected, or 0 without touching
    ''' the database when nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If connectionStringName Is Nothing OrElse connectionStringName.Length = 0 Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand

        Dim strUpdate As New System.Text.StringBuilder
        ' Each field adds "Column = placeholder" only when it has a value. An entity with just
        ' AccountId set yields "AccountId = @AccountId" on its own, given a provider whose prefix
        ' is "@".
        If x_dailyclientbatchtrans.BatchNumber.HasValue Then
            ' A comma is added only once the builder already holds an assignment. This keeps a
            ' separator from appearing before the first item, whichever fields happen to be set.
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("BatchNumber = {0}", db.BuildParameterName("BatchNumber"))
        End If
        If x_dailyclientbatchtrans.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_dailyclientbatchtrans.AgentClientId.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("AgentClientId = {0}", db.BuildParameterName("AgentClientId"))
        End If
        If x_dailyclientbatchtrans.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_dailyclientbatchtrans.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If
        If x_dailyclientbatchtrans.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If
        If x_dailyclientbatchtrans.TransactionAmount.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
        End If
        If x_dailyclientbatchtrans.ModeOfTransactionCode.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("ModeOfTransactionCode = {0}", db.BuildParameterName("ModeOfTransactionCode"))
        End If
        If x_dailyclientbatchtrans.TransactionDescriptionId.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
        End If
        If x_dailyclientbatchtrans.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        ' Remarks enters the SET list whenever it is not Nothing, including an empty string. A
        ' Nothing Remarks leaves the stored text unchanged.
        If x_dailyclientbatchtrans.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If x_dailyclientbatchtrans.PassFlag.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If
        If x_dailyclientbatchtrans.IsHostEntry.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("IsHostEntry = {0}", db.BuildParameterName("IsHostEntry"))
        End If
        If x_dailyclientbatchtrans.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_dailyclientbatchtrans.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Date fields enter the SET list on HasValue alone. A DateTime.MinValue value still
        ' produces an assignment, and the parameter section below turns it into NULL.
        If x_dailyclientbatchtrans.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_dailyclientbatchtrans.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_dailyclientbatchtrans.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(strUpdate.ToString()) Then
                strUpdate.Append(", ")
            End If
            strUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no assignments there is no valid UPDATE to send. The method returns 0 before
        ' creating a command, so an entity with every field empty is a no-op.
        If strUpdate.Length = 0 Then
            Return 0
        End If

        ' An empty criteria string targets the entity's own key through a parameter. Otherwise the
        ' caller's text is appended verbatim after "where", so it must be a complete predicate
        ' that needs no bound parameters.
        If String.IsNullOrEmpty(criteria) Then
            strUpdate.AppendFormat("  where  DailyClientBatchTransId = {0}", db.BuildParameterName("DailyClientBatchTransId"))
        Else
            strUpdate.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at position 0 only after the emptiness check.
        ' That check had to see the SET list on its own.
        strUpdate.Insert(0, "update x_DailyClientBatchTrans set ")

        ' From here, every placeholder written above must receive exactly one parameter. Each
        ' condition below therefore mirrors the condition that added the matching SET item.
        dbCommand = db.GetSqlStringCommand(strUpdate.ToString())

        If x_dailyclientbatchtrans.BatchNumber.HasValue Then
            ' Int32.MinValue acts as an explicit "set to NULL" marker. AccountId = Int32.MinValue,
            ' for example, emits "AccountId = @AccountId" bound to DBNull, while any other value
            ' is bound as itself.
            If x_dailyclientbatchtrans.BatchNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BatchNumber"), DbType.Int32, x_dailyclientbatchtrans.BatchNumber)
            End If
        End If
        If x_dailyclientbatchtrans.AccountId.HasValue Then
            If x_dailyclientbatchtrans.AccountId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_dailyclientbatchtrans.AccountId)
            End If
        End If
        If x_dailyclientbatchtrans.AgentClientId.HasValue Then
            If x_dailyclientbatchtrans.AgentClientId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AgentClientId"), DbType.Int32, x_dailyclientbatchtrans.AgentClientId)
            End If
        End If
        If x_dailyclientbatchtrans.AccountHeadId.HasValue Then
            If x_dailyclientbatchtrans.AccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_dailyclientbatchtrans.AccountHeadId)
            End If
        End If
        If x_dailyclientbatchtrans.TransactionDate.HasValue Then
            ' DateTime.MinValue is the NULL marker for dates, matching the way Insert treats that
            ' value.
            If x_dailyclientbatchtrans.TransactionDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_dailyclientbatchtrans.TransactionDate)
            End If
        End If
        If x_dailyclientbatchtrans.TransactionType.HasValue Then
            If x_dailyclientbatchtrans.TransactionType.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_dailyclientbatchtrans.TransactionType)
            End If
        End If
        If x_dailyclientbatchtrans.TransactionAmount.HasValue Then
            ' TransactionAmount uses Decimal.MinValue as its NULL marker. Any other amount,
            ' including zero, is written as given.
            If x_dailyclientbatchtrans.TransactionAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_dailyclientbatchtrans.TransactionAmount)
            End If
        End If
        If x_dailyclientbatchtrans.ModeOfTransactionCode.HasValue Then
            If x_dailyclientbatchtrans.ModeOfTransactionCode.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_dailyclientbatchtrans.ModeOfTransactionCode)
            End If
        End If
        If x_dailyclientbatchtrans.TransactionDescriptionId.HasValue Then
            If x_dailyclientbatchtrans.TransactionDescriptionId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_dailyclientbatchtrans.TransactionDescriptionId)
            End If
        End If
        If x_dailyclientbatchtrans.OrgElementId.HasValue Then
            If x_dailyclientbatchtrans.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_dailyclientbatchtrans.OrgElementId)
            End If
        End If
        ' Remarks has no NULL marker. Whenever it is present it is bound as a string with the
        ' value exactly as held.
        If x_dailyclientbatchtrans.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_dailyclientbatchtrans.Remarks)
        End If
        If x_dailyclientbatchtrans.PassFlag.HasValue Then
            If x_dailyclientbatchtrans.PassFlag.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, x_dailyclientbatchtrans.PassFlag)
            End If
        End If
        ' IsHostEntry has no sentinel because a Boolean has no spare value. Both True and False
        ' are written whenever the field has a value.
        If x_dailyclientbatchtrans.IsHostEntry.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsHostEntry"), DbType.Boolean, x_dailyclientbatchtrans.IsHostEntry)
        End If
        If x_dailyclientbatchtrans.EnteredBy.HasValue Then
            If x_dailyclientbatchtrans.EnteredBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_dailyclientbatchtrans.EnteredBy)
            End If
        End If
        If x_dailyclientbatchtrans.CreatedBy.HasValue Then
            If x_dailyclientbatchtrans.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_dailyclientbatchtrans.CreatedBy)
            End If
        End If
        If x_dailyclientbatchtrans.CreatedOn.HasValue Then
            If x_dailyclientbatchtrans.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_dailyclientbatchtrans.CreatedOn)
            End If
        End If
        If x_dailyclientbatchtrans.LastModifiedBy.HasValue Then
            If x_dailyclientbatchtrans.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_dailyclientbatchtrans.LastModifiedBy)
            End If
        End If
        If x_dailyclientbatchtrans.LastModifiedOn.HasValue Then
            If x_dailyclientbatchtrans.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_dailyclientbatchtrans.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only in the key-based case. That is the only time its
        ' placeholder appears in the WHERE clause, and it reads DailyClientBatchTransId from the
        ' entity.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DailyClientBatchTransId"), DbType.Int32, x_dailyclientbatchtrans.DailyClientBatchTransId)
        End If

        ' ExecuteNonQuery returns the affected row count. That count is 0 when the key or criteria
        ' match nothing, and may exceed 1 for a broad criteria string.
        Dim retVal As Integer
        Try
            If transaction Is Nothing Then
                retVal = db.ExecuteNonQuery(dbCommand)
            Else
                retVal = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        Return retVal
    End Function

#End Region

#Region "Delete - Overloaded Methods"

    ''' <summary>
    ''' Deletes the row whose key matches the entity's DailyClientBatchTransId. The entity must not
    ''' be Nothing, because its key is read.
    ''' </summary>
    Public Shared Function Delete(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans) As Integer
        Return Delete(x_dailyclientbatchtrans, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(x_dailyclientbatchtrans, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete inside a transaction, with an explicit connection string name.
    ''' </summary>
    Public Shared Function Delete(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_dailyclientbatchtrans, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The entity is passed as Nothing, so criteria must be non-empty. An empty criteria string
    ''' sends the main Delete down the key path, which reads the key from that Nothing entity.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Criteria-based delete against a named connection string. The same non-empty requirement
    ''' holds.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Exactly one of two inputs drives the WHERE clause. With empty criteria the entity's key is
    ''' bound as a parameter. With criteria the text is used verbatim and the entity is never
    ''' touched. The return value is the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If connectionStringName Is Nothing OrElse connectionStringName.Length = 0 Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand

        Dim strDelete As New System.Text.StringBuilder
        strDelete.AppendFormat("delete from x_DailyClientBatchTrans")
        ' This branch must agree with the one that adds the key parameter further down. The
        ' placeholder exists in the SQL only when criteria is empty.
        If String.IsNullOrEmpty(criteria) Then
            strDelete.AppendFormat(" where DailyClientBatchTransId =  {0}", db.BuildParameterName("DailyClientBatchTransId"))
        Else
            ' Criteria text goes into the statement unchanged. A criteria of "BatchNumber = 7",
            ' for example, removes every row in that batch.
            strDelete.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(strDelete.ToString())
        If String.IsNullOrEmpty(criteria) Then
            ' The key parameter is bound only for the key-based form, matching the placeholder
            ' written above.
            db.AddInParameter(dbCommand, db.BuildParameterName("DailyClientBatchTransId"), DbType.Int32, x_dailyclientbatchtrans.DailyClientBatchTransId)
        End If

        Dim retVal As Integer
        Try
            If transaction Is Nothing Then
                retVal = db.ExecuteNonQuery(dbCommand)
            Else
                retVal = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The connection is left open when a caller transaction is in use, so later commands
            ' and the final commit can still run on it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        Return retVal
    End Function

#End Region

#Region "Retrieve - Overloaded Methods"

    ''' <summary>
    ''' Builds "select * from x_DailyClientBatchTrans" with an optional raw WHERE predicate and
    ''' reads every returned row into model objects through BuildList. When no rows match, the
    ''' result is an empty list, never Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Dim strSelect As String = "select * from x_DailyClientBatchTrans"

        ' An empty or Nothing criteria string leaves out the WHERE clause, so every row in the
        ' table is returned.
        If Not String.IsNullOrEmpty(criteria) Then
            strSelect += " where " + criteria
        End If

        Dim db As Database
        If connectionStringName Is Nothing OrElse connectionStringName.Length = 0 Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The command runs as plain text with no parameters, so any values in criteria must
            ' already be written into the string.
            dataReader = db.ExecuteReader(System.Data.CommandType.Text, strSelect)
            ' BuildList reads the reader to the end before Return completes. The Finally block
            ' therefore closes the reader only after the list is fully built.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw (ex)
        Finally
            ' The reader is closed only if it was created and is still open. If ExecuteReader
            ' throws, dataReader stays Nothing and this step is skipped.
            If (dataReader IsNot Nothing) AndAlso (dataReader.IsClosed = False) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row, using the default connection string name.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Filters with the given raw predicate, using the default connection string name.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Retrieve By Key - Overloaded Methods"

    ''' <summary>
    ''' The key is formatted into a criteria string and passed to Retrieve. An id of 42, for
    ''' example, becomes "DailyClientBatchTransId = 42". The method returns the first object in the
    ''' result, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal dailyclientbatchtransid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_DailyClientBatchTrans

        Dim x_dailyclientbatchtrans As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans) = Retrieve(String.Format("DailyClientBatchTransId = {0}", dailyclientbatchtransid), connectionStringName)
        ' No matching row yields Nothing rather than an empty model, so callers must check the
        ' result before using it.
        If x_dailyclientbatchtrans.Count = 0 Then
            Return Nothing
        End If

        ' When more than one row matches, only the first one read is returned.
        Return x_dailyclientbatchtrans(0)

    End Function

    ''' <summary>
    ''' Key lookup against the default connection string name.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal dailyclientbatchtransid As Int32) As Pelravia.Bank.Model.x_DailyClientBatchTrans
        Return RetrieveByKey(dailyclientbatchtransid, String.Empty)
    End Function

#End Region

#Region "BuildList"

    ''' <summary>
    ''' Walks the reader forward one row at a time and creates one model object per row. Columns are
    ''' looked up by name, so the result set must contain every column read here; "select *" in
    ''' Retrieve satisfies that. The reader is not closed here, because Retrieve closes it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Dim x_dailyclientbatchtranss As New List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        Dim x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans

        ' Read() returns False after the last row, or at once for an empty result. In that case
        ' the empty list is returned.
        While dataReader.Read()
            x_dailyclientbatchtrans = New Pelravia.Bank.Model.x_DailyClientBatchTrans
            ' Each column is checked for DBNull before conversion. A NULL column is skipped and
            ' the property keeps whatever value the new model object started with.
            If Not IsDBNull(dataReader("DailyClientBatchTransId")) Then
                x_dailyclientbatchtrans.DailyClientBatchTransId = CInt(dataReader("DailyClientBatchTransId"))
            End If
            If Not IsDBNull(dataReader("BatchNumber")) Then
                x_dailyclientbatchtrans.BatchNumber = CInt(dataReader("BatchNumber"))
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                x_dailyclientbatchtrans.AccountId = CInt(dataReader("AccountId"))
            End If
            If Not IsDBNull(dataReader("AgentClientId")) Then
                x_dailyclientbatchtrans.AgentClientId = CInt(dataReader("AgentClientId"))
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                x_dailyclientbatchtrans.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If Not IsDBNull(dataReader("TransactionDate")) Then
                ' CDate converts the provider's date value. Date columns get the same DBNull guard
                ' as every other column.
                x_dailyclientbatchtrans.TransactionDate = CDate(dataReader("TransactionDate"))
            End If
            If Not IsDBNull(dataReader("TransactionType")) Then
                x_dailyclientbatchtrans.TransactionType = CInt(dataReader("TransactionType"))
            End If
            If Not IsDBNull(dataReader("TransactionAmount")) Then
                ' CDec converts the amount to Decimal before it is assigned to TransactionAmount.
                x_dailyclientbatchtrans.TransactionAmount = CDec(dataReader("TransactionAmount"))
            End If
            If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then
                x_dailyclientbatchtrans.ModeOfTransactionCode = CInt(dataReader("ModeOfTransactionCode"))
            End If
            If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
                x_dailyclientbatchtrans.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                x_dailyclientbatchtrans.OrgElementId = CInt(dataReader("OrgElementId"))
            End If
            If Not IsDBNull(dataReader("Remarks")) Then
                x_dailyclientbatchtrans.Remarks = CStr(dataReader("Remarks"))
            End If
            If Not IsDBNull(dataReader("PassFlag")) Then
                x_dailyclientbatchtrans.PassFlag = CInt(dataReader("PassFlag"))
            End If
            If Not IsDBNull(dataReader("IsHostEntry")) Then
                ' CBool converts the stored flag into the Boolean held by IsHostEntry.
                x_dailyclientbatchtrans.IsHostEntry = CBool(dataReader("IsHostEntry"))
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                x_dailyclientbatchtrans.EnteredBy = CInt(dataReader("EnteredBy"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_dailyclientbatchtrans.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_dailyclientbatchtrans.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_dailyclientbatchtrans.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_dailyclientbatchtrans.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            x_dailyclientbatchtranss.Add(x_dailyclientbatchtrans)
        End While

        Return x_dailyclientbatchtranss

    End Function

#End Region

#Region "DataTable to List of Objects"
    ''' <summary>
    ''' Build List of Objects From DataTable
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        ' An empty table returns Nothing rather than an empty list, so callers must handle both
        ' Nothing and a populated list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim x_dailyclientbatchtransList As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans) = New List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)
        ' This first instance exists only to obtain the Type for reflection. A fresh instance is
        ' created for every row in the loop below.
        Dim x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans = New Pelravia.Bank.Model.x_DailyClientBatchTrans
        Dim objectType As Type = x_dailyclientbatchtrans.GetType()
        ' The public properties are read once and reused for every row. Each property name must
        ' also exist as a column in dt, because the row indexer looks columns up by that name.
        Dim properties As Reflection.PropertyInfo() = objectType.GetProperties()

        For Each dr As DataRow In dt.Rows
            x_dailyclientbatchtrans = New Pelravia.Bank.Model.x_DailyClientBatchTrans
            For Each lproperty As Reflection.PropertyInfo In properties
                ' A DBNull cell sets the property to Nothing, which empties a Nullable property.
                If dr(lproperty.Name) Is DBNull.Value Then
                    lproperty.SetValue(x_dailyclientbatchtrans, Nothing, Nothing)
                Else
                    ' The raw cell value is assigned through reflection with no conversion. The
                    ' column's stored type must therefore be assignable to the property type; a
                    ' boxed Int32, for example, fits an Int32? property.
                    lproperty.SetValue(x_dailyclientbatchtrans, dr(lproperty.Name), Nothing)
                End If
            Next
            x_dailyclientbatchtransList.Add(x_dailyclientbatchtrans)
        Next

        x_dailyclientbatchtrans = Nothing
        objectType = Nothing
        properties = Nothing

        Return x_dailyclientbatchtransList
    End Function

#End Region

#Region "List of Objects to DataTable"
    ''' <summary>
    ''' Build DataTable From Generic List
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_dailyclientbatchtransList As List(Of Pelravia.Bank.Model.x_DailyClientBatchTrans)) As DataTable
        ' An empty list returns Nothing. The column layout comes from the first element, so the
        ' method needs at least one item to inspect.
        If x_dailyclientbatchtransList.Count = 0 Then
            Return Nothing
        End If

        ' Properties are taken from the runtime type of the first element and then used for every
        ' item.
        Dim properties As Reflection.PropertyInfo() = x_dailyclientbatchtransList(0).GetType().GetProperties()
        Dim dataTable As DataTable = New DataTable
        For cnt As Integer = 0 To properties.Length - 1 Step 1
            Dim lproperty As Reflection.PropertyInfo = properties(cnt)
            ' DataColumn cannot hold a Nullable type, so a generic property type is reduced to its
            ' type argument. "System.Nullable`1[System.Int32]" is cut from "[" to give
            ' "[System.Int32]", the brackets are removed, and Type.GetType resolves "System.Int32"
            ' with throwOnError False and ignoreCase True.
            If lproperty.PropertyType.IsGenericType Then
                dataTable.Columns.Add(New DataColumn(lproperty.Name, Type.GetType(lproperty.PropertyType.ToString().Substring(lproperty.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used as the column type
                ' directly.
                dataTable.Columns.Add(New DataColumn(lproperty.Name, lproperty.PropertyType))
            End If
        Next

        Dim drow As DataRow
        For cnt As Integer = 0 To x_dailyclientbatchtransList.Count - 1 Step 1
            Dim x_dailyclientbatchtrans As Pelravia.Bank.Model.x_DailyClientBatchTrans = x_dailyclientbatchtransList(cnt)
            drow = dataTable.NewRow()
            For Each lproperty As Reflection.PropertyInfo In properties
                ' A property that returns Nothing, including a Nullable with no value once boxed,
                ' is stored as DBNull. The DataTable therefore represents missing values the same
                ' way the database does.
                If lproperty.GetValue(x_dailyclientbatchtrans, Nothing) Is Nothing Then
                    drow(lproperty.Name) = DBNull.Value
                Else
                    drow(lproperty.Name) = lproperty.GetValue(x_dailyclientbatchtrans, Nothing)
                End If
            Next
            ' Each filled row is added only after every property has been copied into it.
            dataTable.Rows.Add(drow)
        Next

        drow = Nothing
        properties = Nothing
        Return dataTable
    End Function

#End Region

End Class
End Namespace
