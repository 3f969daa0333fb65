Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
'purpose                 to perfom  DataBase Operations from the x_EcsTransaction.

Imports Pelravia.Bank.Model

Namespace DataAccessLayer

''' <summary>
''' Every member is Shared, and no state is kept between calls. Each operation has one full overload
''' that the shorter public overloads forward to. That overload opens the database from the given
''' connection string name, or from ConfigManager.ConnectionStringName when the name is Nothing or
''' empty. It runs inside the caller's DbTransaction when one is passed.
''' </summary>
Public Class x_EcsTransactionDalc

#Region "Insert Method"

    ''' <summary>
    ''' To insert the record in x_EcsTransaction table.
    ''' </summary>
    ''' <param name="x_ecstransaction">Model of the x_EcsTransaction.</param>
    ''' <Created>29-JUNE-2017</Created>

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction)
        ' A literal 0 is passed for the ByRef id, so the new identity goes into a temporary and is
        ' discarded. Call an overload that takes EcsTransactionId to receive it.
        Insert(x_ecstransaction, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal connectionStringName As String)
        ' Same as the single-argument overload but on the named connection; the generated id is
        ' discarded here too.
        Insert(x_ecstransaction, Nothing, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByRef EcsTransactionId As Integer)
        ' The caller's ByRef variable is forwarded, so after the call it holds the identity
        ' returned by the insert.
        Insert(x_ecstransaction, Nothing, String.Empty, EcsTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal connectionStringName As String, ByRef EcsTransactionId As Integer)
        Insert(x_ecstransaction, Nothing, connectionStringName, EcsTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction, ByRef EcsTransactionId As Integer)
        ' The insert joins the caller's transaction and returns the new id through
        ' EcsTransactionId. The caller still owns the commit or rollback.
        Insert(x_ecstransaction, transaction, String.Empty, EcsTransactionId)
    End Sub

    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' Runs inside the transaction on the named connection, but the generated id is dropped
        ' because a literal 0 is passed.
        Insert(x_ecstransaction, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction)
        Insert(x_ecstransaction, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds one parameterized INSERT covering the seventeen data columns and binds each model
    ''' value or DBNull. It runs the statement with ExecuteScalar and writes the returned identity
    ''' into EcsTransactionId. EcsTransactionId is never inserted, because its value comes back from
    ''' the server. Numeric, flag and boolean nullables become NULL only when they have no value.
    ''' The three date fields also become NULL when they equal DateTime.MinValue.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EcsTransactionId As Integer)

        Dim db As Database
        ' A Nothing or empty name selects the configured default, which is why the short overloads
        ' pass String.Empty.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim paramValue As Object

        Dim sql As New StringBuilder()

        sql.Append("insert into x_EcsTransaction(")

        ' Columns are paired with placeholders by position. This list and the placeholder list
        ' below must stay in the same order, or values land in the wrong columns.
        sql.Append("[EcsLotNumber], [EcsMandateId], [EcsScheduleId], [EcsTransactionDate], [PassFlag], [TransactionType], [EcsFlag], [ChequeReturnReasonId], [Remarks], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsVerify], [Amount], [ReturnCharges]")

        sql.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. The same call is used when
        ' binding, so each placeholder text and its bound parameter name agree.
        sql.AppendFormat("{0}", db.BuildParameterName("EcsLotNumber"))
        sql.AppendFormat(", {0}", db.BuildParameterName("EcsMandateId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("EcsScheduleId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("EcsTransactionDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("PassFlag"))
        sql.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
        sql.AppendFormat(", {0}", db.BuildParameterName("EcsFlag"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ChequeReturnReasonId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sql.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("IsVerify"))
        sql.AppendFormat(", {0}", db.BuildParameterName("Amount"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ReturnCharges"))
        sql.Append(")")

        ' SCOPE_IDENTITY is sent in the same batch, so it returns the identity produced by this
        ' insert in this scope. ExecuteScalar reads it as the first column of the first row.
        sql.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sql.ToString())

        ' Nothing is not a database null, so DBNull.Value is bound instead. Unlike Update, no
        ' Integer.MinValue or Decimal.MinValue sentinel is checked here, so such a value is
        ' inserted as that number.
        If x_ecstransaction.EcsLotNumber.HasValue Then
            paramValue = x_ecstransaction.EcsLotNumber
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EcsLotNumber"), DbType.Int32, paramValue)

        If x_ecstransaction.EcsMandateId.HasValue Then
            paramValue = x_ecstransaction.EcsMandateId
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, paramValue)

        If x_ecstransaction.EcsScheduleId.HasValue Then
            paramValue = x_ecstransaction.EcsScheduleId
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EcsScheduleId"), DbType.Int32, paramValue)

        ' DateTime.MinValue counts as "no date". For example, a model whose EcsTransactionDate was
        ' left at MinValue is saved with NULL in that column rather than with year 1.
        If x_ecstransaction.EcsTransactionDate.HasValue AndAlso x_ecstransaction.EcsTransactionDate.Value <> DateTime.MinValue Then
            paramValue = x_ecstransaction.EcsTransactionDate
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EcsTransactionDate"), DbType.DateTime, paramValue)

        If x_ecstransaction.PassFlag.HasValue Then
            paramValue = x_ecstransaction.PassFlag
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, paramValue)

        If x_ecstransaction.TransactionType.HasValue Then
            paramValue = x_ecstransaction.TransactionType
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, paramValue)

        ' EcsFlag is a string, so only Nothing becomes NULL; an empty string is stored as an empty
        ' string.
        If x_ecstransaction.EcsFlag IsNot Nothing Then
            paramValue = x_ecstransaction.EcsFlag
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EcsFlag"), DbType.String, paramValue)

        If x_ecstransaction.ChequeReturnReasonId.HasValue Then
            paramValue = x_ecstransaction.ChequeReturnReasonId
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, paramValue)

        If x_ecstransaction.Remarks IsNot Nothing Then
            paramValue = x_ecstransaction.Remarks
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

        If x_ecstransaction.EnteredBy.HasValue Then
            paramValue = x_ecstransaction.EnteredBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, paramValue)

        If x_ecstransaction.CreatedBy.HasValue Then
            paramValue = x_ecstransaction.CreatedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If x_ecstransaction.CreatedOn.HasValue AndAlso x_ecstransaction.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = x_ecstransaction.CreatedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        ' LastModifiedBy is tested with IsNot Nothing and bound as DbType.String. CreatedBy and
        ' EnteredBy, by contrast, are nullable numbers bound as Int32.
        If x_ecstransaction.LastModifiedBy IsNot Nothing Then
            paramValue = x_ecstransaction.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.String, paramValue)

        If x_ecstransaction.LastModifiedOn.HasValue AndAlso x_ecstransaction.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = x_ecstransaction.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        If x_ecstransaction.IsVerify.HasValue Then
            paramValue = x_ecstransaction.IsVerify
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("IsVerify"), DbType.Boolean, paramValue)

        ' Amount and ReturnCharges are bound as DbType.Decimal. The provider then applies the
        ' column's precision and scale to the stored value.
        If x_ecstransaction.Amount.HasValue Then
            paramValue = x_ecstransaction.Amount
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

        If x_ecstransaction.ReturnCharges.HasValue Then
            paramValue = x_ecstransaction.ReturnCharges
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ReturnCharges"), DbType.Decimal, paramValue)

        ' Without a transaction, the Database runs the command on a connection of its own. With
        ' one, the command runs on the transaction's connection and takes part in it.
        Try
            If transaction Is Nothing Then
                ' SCOPE_IDENTITY returns a numeric value, which CInt narrows to Integer. For
                ' example, a returned 1045 becomes EcsTransactionId = 1045.
                EcsTransactionId = CInt(db.ExecuteScalar(dbCommand))
            Else
                EcsTransactionId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection is closed here only when no transaction was passed. A transaction's
            ' connection belongs to the caller and must stay open for further commands and the
            ' commit.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' To update the record in x_EcsTransaction table.
    ''' </summary>
    ''' <param name="x_ecstransaction">Model of the x_EcsTransaction.</param>
    ''' <Created>29-JUNE-2017</Created>

    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction) As Integer
        ' Updates the single row named by the model's EcsTransactionId on the default database and
        ' returns the affected row count.
        Return Update(x_ecstransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction) As Integer
        ' A key update that joins the caller's transaction, so the change is only permanent once
        ' the caller commits.
        Return Update(x_ecstransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_ecstransaction, Nothing, transaction, connectionStringName)
    End Function
    'Update
    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal criteria As String) As Integer
        ' With criteria, the model's EcsTransactionId is not used. Every row matching the criteria
        ' receives the same SET values.
        Return Update(x_ecstransaction, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_ecstransaction, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_ecstransaction, criteria, transaction, String.Empty)
    End Function
    'x_EcsTransaction
    Public Shared Function Update(ByVal x_ecstransaction As x_EcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Builds a partial UPDATE. Only fields that carry a value (nullables with HasValue,
        ' strings not Nothing) enter the SET list, so a field left as Nothing keeps its stored
        ' value. Integer.MinValue, Decimal.MinValue or DateTime.MinValue on a present field is
        ' written as NULL, which is how numeric and date columns are cleared. String columns
        ' cannot be set to NULL through this method. Returns the count from ExecuteNonQuery.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        Dim sqlUpdate As New StringBuilder()

        If x_ecstransaction.EcsLotNumber.HasValue Then
            ' A separator is added only once the builder already holds an assignment, so the SET
            ' list never starts with a comma. For example, with only PassFlag and Amount set it
            ' reads "PassFlag = <PassFlag param>, Amount = <Amount param>".
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EcsLotNumber = {0}", db.BuildParameterName("EcsLotNumber"))
        End If

        If x_ecstransaction.EcsMandateId.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EcsMandateId = {0}", db.BuildParameterName("EcsMandateId"))
        End If

        If x_ecstransaction.EcsScheduleId.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EcsScheduleId = {0}", db.BuildParameterName("EcsScheduleId"))
        End If

        ' Unlike Insert, a MinValue date still enters the SET list. The binding section below
        ' turns it into NULL, which clears the column.
        If x_ecstransaction.EcsTransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EcsTransactionDate = {0}", db.BuildParameterName("EcsTransactionDate"))
        End If

        If x_ecstransaction.PassFlag.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("PassFlag = {0}", db.BuildParameterName("PassFlag"))
        End If

        If x_ecstransaction.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If

        If x_ecstransaction.EcsFlag IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EcsFlag = {0}", db.BuildParameterName("EcsFlag"))
        End If

        If x_ecstransaction.ChequeReturnReasonId.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("ChequeReturnReasonId = {0}", db.BuildParameterName("ChequeReturnReasonId"))
        End If

        If x_ecstransaction.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If x_ecstransaction.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If

        If x_ecstransaction.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' CreatedOn is updatable like any other field. If the model carries a creation date, the
        ' stored one is overwritten.
        If x_ecstransaction.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If x_ecstransaction.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_ecstransaction.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If x_ecstransaction.IsVerify.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("IsVerify = {0}", db.BuildParameterName("IsVerify"))
        End If

        If x_ecstransaction.Amount.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If

        If x_ecstransaction.ReturnCharges.HasValue Then
            If Not String.IsNullOrEmpty(sqlUpdate.ToString()) Then
                sqlUpdate.Append(", ")
            End If
            sqlUpdate.AppendFormat("ReturnCharges = {0}", db.BuildParameterName("ReturnCharges"))
        End If


        ' When there is nothing to change, no statement is sent and 0 is returned. This check must
        ' come before the WHERE clause is appended, since after that the builder is never empty.
        If sqlUpdate.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the row is selected by the model's EcsTransactionId. With criteria,
        ' the text is appended verbatim as the WHERE condition. It must then be valid SQL against
        ' this table and use literal values, because only the SET parameters are bound.
        If String.IsNullOrEmpty(criteria) Then
            sqlUpdate.AppendFormat("  where  EcsTransactionId = {0}", db.BuildParameterName("EcsTransactionId"))
        Else
            sqlUpdate.AppendFormat(" where {0}", criteria)
        End If

        ' The statement head is prefixed only now, so the emptiness check above saw nothing but
        ' the SET list.
        sqlUpdate.Insert(0, "update x_EcsTransaction set ")
        dbCommand = db.GetSqlStringCommand(sqlUpdate.ToString())

        ' Parameters are bound under exactly the conditions used to build the SET list, so every
        ' placeholder gets one value. Changing a condition in one place but not the other leaves a
        ' placeholder unbound or adds an unused parameter.
        If x_ecstransaction.EcsLotNumber.HasValue Then
            ' Integer.MinValue requests a clear. For example, EcsLotNumber = Integer.MinValue
            ' keeps "EcsLotNumber = <param>" in the SET list, binds DBNull, and so sets the column
            ' to NULL.
            If x_ecstransaction.EcsLotNumber = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsLotNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsLotNumber"), DbType.Int32, x_ecstransaction.EcsLotNumber)
            End If
        End If

        If x_ecstransaction.EcsMandateId.HasValue Then
            If x_ecstransaction.EcsMandateId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsMandateId"), DbType.Int32, x_ecstransaction.EcsMandateId)
            End If
        End If

        If x_ecstransaction.EcsScheduleId.HasValue Then
            If x_ecstransaction.EcsScheduleId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsScheduleId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsScheduleId"), DbType.Int32, x_ecstransaction.EcsScheduleId)
            End If
        End If

        If x_ecstransaction.EcsTransactionDate.HasValue Then
            ' A MinValue date is bound as DBNull, so the column is cleared rather than set to year
            ' 1.
            If x_ecstransaction.EcsTransactionDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsTransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EcsTransactionDate"), DbType.DateTime, x_ecstransaction.EcsTransactionDate)
            End If
        End If

        If x_ecstransaction.PassFlag.HasValue Then
            If x_ecstransaction.PassFlag = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassFlag"), DbType.Int32, x_ecstransaction.PassFlag)
            End If
        End If

        If x_ecstransaction.TransactionType.HasValue Then
            If x_ecstransaction.TransactionType = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_ecstransaction.TransactionType)
            End If
        End If

        ' String fields have no clearing sentinel. Any non-Nothing value, including an empty
        ' string, is written as given.
        If x_ecstransaction.EcsFlag IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EcsFlag"), DbType.String, x_ecstransaction.EcsFlag)
        End If

        If x_ecstransaction.ChequeReturnReasonId.HasValue Then
            If x_ecstransaction.ChequeReturnReasonId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeReturnReasonId"), DbType.Int32, x_ecstransaction.ChequeReturnReasonId)
            End If
        End If

        If x_ecstransaction.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_ecstransaction.Remarks)
        End If

        If x_ecstransaction.EnteredBy.HasValue Then
            If x_ecstransaction.EnteredBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_ecstransaction.EnteredBy)
            End If
        End If

        If x_ecstransaction.CreatedBy.HasValue Then
            If x_ecstransaction.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ecstransaction.CreatedBy)
            End If
        End If

        If x_ecstransaction.CreatedOn.HasValue Then
            If x_ecstransaction.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ecstransaction.CreatedOn)
            End If
        End If

        If x_ecstransaction.LastModifiedBy IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.String, x_ecstransaction.LastModifiedBy)
        End If

        If x_ecstransaction.LastModifiedOn.HasValue Then
            If x_ecstransaction.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ecstransaction.LastModifiedOn)
            End If
        End If

        ' IsVerify also has no sentinel, so whenever it has a value it is written as True or
        ' False.
        If x_ecstransaction.IsVerify.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsVerify"), DbType.Boolean, x_ecstransaction.IsVerify)
        End If

        If x_ecstransaction.Amount.HasValue Then
            ' Decimal.MinValue clears Amount in the same way that Integer.MinValue clears the
            ' integer fields; ReturnCharges follows the same rule below.
            If x_ecstransaction.Amount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_ecstransaction.Amount)
            End If
        End If

        If x_ecstransaction.ReturnCharges.HasValue Then
            If x_ecstransaction.ReturnCharges = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ReturnCharges"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ReturnCharges"), DbType.Decimal, x_ecstransaction.ReturnCharges)
            End If
        End If

        ' The key parameter is bound only when the WHERE clause uses it. Its value is read from
        ' the model, so a key update needs the target row's id set on the model.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EcsTransactionId"), DbType.Int32, x_ecstransaction.EcsTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed. It is 0 when the key or
                ' criteria matched no row.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' To delete the record in x_EcsTransaction table.
    ''' </summary>
    ''' <param name="x_ecstransaction">Model of the x_EcsTransaction.</param>
    ''' <Created>29-JUNE-2017</Created>

    Public Shared Function Delete(ByVal x_ecstransaction As x_EcsTransaction) As Integer
        ' Deletes the one row whose id the model carries, on the default database.
        Return Delete(x_ecstransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_ecstransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_ecstransaction As x_EcsTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_ecstransaction, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' These criteria-only overloads pass no model, so criteria must not be empty. An empty
        ' value takes the key path, which reads EcsTransactionId from Nothing and throws
        ' NullReferenceException.
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Deletes by key when criteria is empty. Otherwise it deletes every row matching the verbatim
    ''' criteria text, in which case the model is never read and may be Nothing. Returns the number
    ''' of rows removed, or 0 when nothing matched.
    ''' </summary>
    Public Shared Function Delete(ByVal x_ecstransaction As x_EcsTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sqlDelete As New StringBuilder()
        sqlDelete.AppendFormat("delete from x_EcsTransaction")

        ' With criteria given, the text is used as the whole condition. A broad condition such as
        ' one true for every row removes them all.
        If String.IsNullOrEmpty(criteria) Then
            sqlDelete.AppendFormat(" where EcsTransactionId =  {0}", db.BuildParameterName("EcsTransactionId"))
        Else
            sqlDelete.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlDelete.ToString())

        ' Bound under the same test that chose the WHERE form above, so the key placeholder and
        ' its parameter always appear together.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EcsTransactionId"), DbType.Int32, x_ecstransaction.EcsTransactionId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when the caller did not supply a
            ' transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Method"

    Public Shared Function Retrieve() As List(Of x_EcsTransaction)
        ' An empty criteria adds no WHERE clause, so every row of the table is returned.
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_EcsTransaction)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Runs SELECT * with the optional verbatim criteria and maps the rows through BuildList. No
    ''' match gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_EcsTransaction)

        Dim sqlQuery As String = "select * from x_EcsTransaction"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            ' BuildList consumes the whole result before returning, so the list is complete before
            ' Finally closes the reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed whether mapping succeeded or threw, which also ends the read on
            ' its connection.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function RetrieveByKey(ByVal ecstransactionid As Integer) As x_EcsTransaction
        Return RetrieveByKey(ecstransactionid, String.Empty)
    End Function


    Public Shared Function RetrieveByKey(ByVal ecstransactionid As Integer, ByVal connectionStringName As String) As x_EcsTransaction

        ' The key is formatted into the criteria text. For example, 42 produces "select * from
        ' x_EcsTransaction where EcsTransactionId = 42".
        Dim list As List(Of x_EcsTransaction) = Retrieve(String.Format("EcsTransactionId = {0}", ecstransactionid), connectionStringName)
        ' Nothing signals "no such row". Otherwise the first row is returned; with a key match
        ' there is at most one.
        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If

    End Function

    ''' <summary>
    ''' Reads forward through the reader, creating one model per row and copying each column by
    ''' name. A NULL column is skipped, so that property keeps the default of a new
    ''' x_EcsTransaction. Every listed column must be in the result set, or the name lookup throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_EcsTransaction)

        Dim list As New List(Of x_EcsTransaction)

        While dataReader.Read()

            Dim x_ecstransaction As New x_EcsTransaction()

            If Not IsDBNull(dataReader("EcsTransactionId")) Then
                ' Values arrive as Object and are assigned through Visual Basic's implicit
                ' conversion. A column type that cannot convert to the property type throws
                ' InvalidCastException at that row.
                x_ecstransaction.EcsTransactionId = dataReader("EcsTransactionId")
            End If

            If Not IsDBNull(dataReader("EcsLotNumber")) Then
                x_ecstransaction.EcsLotNumber = dataReader("EcsLotNumber")
            End If

            If Not IsDBNull(dataReader("EcsMandateId")) Then
                x_ecstransaction.EcsMandateId = dataReader("EcsMandateId")
            End If

            If Not IsDBNull(dataReader("EcsScheduleId")) Then
                x_ecstransaction.EcsScheduleId = dataReader("EcsScheduleId")
            End If

            If Not IsDBNull(dataReader("EcsTransactionDate")) Then
                x_ecstransaction.EcsTransactionDate = dataReader("EcsTransactionDate")
            End If

            If Not IsDBNull(dataReader("PassFlag")) Then
                x_ecstransaction.PassFlag = dataReader("PassFlag")
            End If

            If Not IsDBNull(dataReader("TransactionType")) Then
                x_ecstransaction.TransactionType = dataReader("TransactionType")
            End If

            If Not IsDBNull(dataReader("EcsFlag")) Then
                x_ecstransaction.EcsFlag = dataReader("EcsFlag")
            End If

            If Not IsDBNull(dataReader("ChequeReturnReasonId")) Then
                x_ecstransaction.ChequeReturnReasonId = dataReader("ChequeReturnReasonId")
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                x_ecstransaction.Remarks = dataReader("Remarks")
            End If

            If Not IsDBNull(dataReader("EnteredBy")) Then
                x_ecstransaction.EnteredBy = dataReader("EnteredBy")
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_ecstransaction.CreatedBy = dataReader("CreatedBy")
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_ecstransaction.CreatedOn = dataReader("CreatedOn")
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_ecstransaction.LastModifiedBy = dataReader("LastModifiedBy")
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_ecstransaction.LastModifiedOn = dataReader("LastModifiedOn")
            End If

            If Not IsDBNull(dataReader("IsVerify")) Then
                x_ecstransaction.IsVerify = dataReader("IsVerify")
            End If

            If Not IsDBNull(dataReader("Amount")) Then
                x_ecstransaction.Amount = dataReader("Amount")
            End If

            If Not IsDBNull(dataReader("ReturnCharges")) Then
                x_ecstransaction.ReturnCharges = dataReader("ReturnCharges")
            End If


            ' The model is added only after all columns are copied, so each list entry is one
            ' fully read row.
            list.Add(x_ecstransaction)
        End While

        Return list

    End Function


#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Maps each DataRow to a new model by reflection, matching every public property by name to a
    ''' column. A DBNull cell sets the property to Nothing; any other cell is set as is, so its type
    ''' must be assignable to the property. Returns Nothing, not an empty list, for a table without
    ''' rows. A property with no same-named column makes the DataRow lookup throw ArgumentException.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_EcsTransaction)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim list As New List(Of x_EcsTransaction)
            Dim dr As DataRow
            Dim x_ecstransactionObject As New x_EcsTransaction
            Dim prop As PropertyInfo()
            ' Properties are read once, from an instance used only for its type, and reused for
            ' every row.
            prop = x_ecstransactionObject.[GetType]().GetProperties()
            For count As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(count)
                ' A fresh instance per row keeps each list entry a separate object. Reusing one
                ' instance would fill the list with the same last row.
                x_ecstransactionObject = New x_EcsTransaction
                For Each item As PropertyInfo In prop
                    If (dr(item.Name) Is DBNull.Value) Then
                        ' Setting Nothing on a Nullable property leaves it without a value,
                        ' matching how the data layer reads HasValue.
                        item.SetValue(x_ecstransactionObject, Nothing, Nothing)
                    Else
                        item.SetValue(x_ecstransactionObject, dr(item.Name), Nothing)
                    End If
                Next
                list.Add(x_ecstransactionObject)
            Next
            x_ecstransactionObject = Nothing
            prop = Nothing

            Return list
        End If
    End Function


    ''' <summary>
    ''' Builds a table with one column per public property of the first item's runtime type, then
    ''' one row per item. Returns Nothing for an empty list. Every item is read with the first
    ''' item's properties, so all items must share that type.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_ecstransactionList As List(Of x_EcsTransaction)) As DataTable
        If x_ecstransactionList.Count = 0 Then
            Return Nothing
        Else
            Dim dr As DataRow
            Dim props As PropertyInfo() = x_ecstransactionList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            For count As Integer = 0 To props.Length - 1

                Dim prop As PropertyInfo = props(count)
                ' DataColumn does not accept Nullable types, so the underlying type is recovered
                ' from the type name. For Nullable(Of Int32), ToString gives
                ' System.Nullable`1[System.Int32]. The text from "[" is [System.Int32], and
                ' removing the brackets leaves System.Int32. Type.GetType then resolves that name
                ' without throwing and ignoring case.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' A non-generic type such as String is used directly as the column type.
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If

            Next
            For count As Integer = 0 To x_ecstransactionList.Count - 1
                Dim x_ecstransaction As x_EcsTransaction = x_ecstransactionList(count)
                dr = dt.NewRow()
                For Each prop As PropertyInfo In props
                    ' Nothing, which is also what GetValue returns for a Nullable without a value,
                    ' is stored as DBNull, the table's null marker.
                    If prop.GetValue(x_ecstransaction, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(x_ecstransaction, Nothing)
                    End If
                Next
                ' The row is added only after every property is copied, so each row matches
                ' exactly one list item in list order.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            Return dt
        End If
    End Function

#End Region

End Class
End Namespace
