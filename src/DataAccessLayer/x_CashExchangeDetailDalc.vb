Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps x_CashExchangeDetail objects to and from rows of the x_CashExchangeDetail table through
    ''' Enterprise Library Database objects, and converts lists of them to and from DataTables. The
    ''' overloads of Insert, Update, Delete, Retrieve and RetrieveByKey each end in one full Insert,
    ''' Update, Delete or Retrieve method. That method picks the database from a named connection
    ''' string or, when the name is empty, from the default name held by ConfigManager. Writes take
    ''' an optional DbTransaction: without one the call manages its own connection, and with one the
    ''' connection is left to the transaction's owner. A nullable property with no value means NULL
    ''' on insert and "leave unchanged" on update, while DateTime.MinValue, and on update also
    ''' Int32.MinValue, stand for NULL.
    ''' </summary>
    Public Class x_CashExchangeDetailDalc

        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail)
            ' The generated key is written into this local and then dropped; callers who need it
            ' use the ByRef overloads.
            Dim CashExchangeDetailId As Int32
            ' An empty connection name makes the full Insert use ConfigManager's default name, and
            ' Nothing for the transaction makes it run on a connection of its own.
            Insert(x_cashexchangedetail, Nothing, String.Empty, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, connectionStringName As String)
            Dim CashExchangeDetailId As Int32
            ' The named connection string is looked up in configuration by DatabaseFactory; the
            ' generated key is discarded as in the overload above.
            Insert(x_cashexchangedetail, Nothing, connectionStringName, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="CashExchangeDetailId">CashExchangeDetailId</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, ByRef CashExchangeDetailId As Int32)
            ' CashExchangeDetailId is passed by reference, so the full Insert's assignment of the
            ' new identity lands in the caller's variable.
            Insert(x_cashexchangedetail, Nothing, String.Empty, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, connectionStringName As String, ByRef CashExchangeDetailId As Int32)
            ' Combines a named connection with returning the key; no transaction is used.
            Insert(x_cashexchangedetail, Nothing, connectionStringName, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="CashExchangeDetailId">CashExchangeDetailId</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction, ByRef CashExchangeDetailId As Int32)
            ' Runs inside the caller's transaction on the default connection. The identity is
            ' returned at once, but the row only lasts if the caller commits.
            Insert(x_cashexchangedetail, transaction, String.Empty, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction, connectionStringName As String)
            Dim CashExchangeDetailId As Int32
            ' If a transaction is given, the statement runs on the transaction's connection, so
            ' the connection name here only decides which Database object builds the parameter
            ' names and runs the command.
            Insert(x_cashexchangedetail, transaction, connectionStringName, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction)
            Dim CashExchangeDetailId As Int32
            ' The key is read back but not exposed to this overload's caller.
            Insert(x_cashexchangedetail, transaction, String.Empty, CashExchangeDetailId)
        End Sub
        ''' <summary>
        ''' Inserts a record into the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="CashExchangeDetailId">CashExchangeDetailId</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Sub Insert(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction, connectionStringName As String, ByRef CashExchangeDetailId As Int32)

            ' No Database instance is kept by this class; each call asks DatabaseFactory for one.
            Dim db As Database
            ' A null and an empty name both fall back to the default connection string name
            ' exposed by ConfigManager.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            ' The statement is assembled in fixed column order, and the values list below must
            ' stay in the same order as the column list.
            Dim sb As New StringBuilder
            sb.Append("insert into x_CashExchangeDetail(")
            ' CashExchangeDetailId is left out, so its value comes from the database and the
            ' trailing scope_identity select reads it back. All eight listed columns are always
            ' sent, as NULL where the model has no value.
            sb.Append("[CashExchangeId], [DenominationId], [ReceiptQuantity], [PaymentQuantity], [Createdby], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sb.Append(") values( ")
            ' Parameter markers come from BuildParameterName so the text uses the provider's
            ' naming. The same call is repeated when each parameter is added, which keeps the
            ' markers and parameter names in step.
            sb.Append(String.Format("{0}", db.BuildParameterName("CashExchangeId")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("DenominationId")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("ReceiptQuantity")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("PaymentQuantity")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("Createdby")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))
            sb.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
            sb.Append(")")
            ' The select is in the same batch, so the identity is read in the insert's scope.
            ' ExecuteScalar returns this single value, for example 57 when the new row received
            ' identity 57.
            sb.Append(" select scope_identity()")
            ' The command is plain SQL text, not a stored procedure; every value travels as a
            ' parameter.
            dbCommand = db.GetSqlStringCommand(sb.ToString())
            Dim CashExchangeIdNewValue As Object
            ' A nullable with no value is sent as DBNull; one with a value is sent as its Int32.
            ' Integer fields have no sentinel in Insert, so Int32.MinValue is stored as that
            ' number, unlike in Update.
            If x_cashexchangedetail.CashExchangeId.HasValue Then
                CashExchangeIdNewValue = x_cashexchangedetail.CashExchangeId
            Else
                CashExchangeIdNewValue = DBNull.Value
            End If
            ' The DbType is fixed to Int32, so the value reaches the provider typed as an integer
            ' even when it is DBNull.
            db.AddInParameter(dbCommand, db.BuildParameterName("CashExchangeId"), DbType.Int32, CashExchangeIdNewValue)
            Dim DenominationIdNewValue As Object
            If x_cashexchangedetail.DenominationId.HasValue Then
                DenominationIdNewValue = x_cashexchangedetail.DenominationId
            Else
                DenominationIdNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, DenominationIdNewValue)
            Dim ReceiptQuantityNewValue As Object
            If x_cashexchangedetail.ReceiptQuantity.HasValue Then
                ReceiptQuantityNewValue = x_cashexchangedetail.ReceiptQuantity
            Else
                ReceiptQuantityNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ReceiptQuantity"), DbType.Int32, ReceiptQuantityNewValue)
            Dim PaymentQuantityNewValue As Object
            If x_cashexchangedetail.PaymentQuantity.HasValue Then
                PaymentQuantityNewValue = x_cashexchangedetail.PaymentQuantity
            Else
                PaymentQuantityNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PaymentQuantity"), DbType.Int32, PaymentQuantityNewValue)
            Dim CreatedbyNewValue As Object
            If x_cashexchangedetail.Createdby.HasValue Then
                CreatedbyNewValue = x_cashexchangedetail.Createdby
            Else
                CreatedbyNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Createdby"), DbType.Int32, CreatedbyNewValue)
            Dim CreatedOnNewValue As Object
            ' Dates have a second test: DateTime.MinValue counts as no value and is stored as
            ' NULL, so an uninitialised date never reaches the column.
            If x_cashexchangedetail.CreatedOn.HasValue AndAlso x_cashexchangedetail.CreatedOn.Value <> DateTime.MinValue Then
                CreatedOnNewValue = x_cashexchangedetail.CreatedOn
            Else
                CreatedOnNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, CreatedOnNewValue)
            Dim LastModifiedByNewValue As Object
            If x_cashexchangedetail.LastModifiedBy.HasValue Then
                LastModifiedByNewValue = x_cashexchangedetail.LastModifiedBy
            Else
                LastModifiedByNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, LastModifiedByNewValue)
            Dim LastModifiedOnNewValue As Object
            ' Same MinValue-to-NULL rule as CreatedOn.
            If x_cashexchangedetail.LastModifiedOn.HasValue AndAlso x_cashexchangedetail.LastModifiedOn.Value <> DateTime.MinValue Then
                LastModifiedOnNewValue = x_cashexchangedetail.LastModifiedOn
            Else
                LastModifiedOnNewValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, LastModifiedOnNewValue)
            Try
                ' Without a transaction, the Database object supplies and opens its own
                ' connection; with one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    ' SQL Server returns scope_identity as a numeric value, so CInt converts it,
                    ' for example decimal 57 to Int32 57.
                    CashExchangeDetailId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CashExchangeDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch e As Exception
                Throw e
            Finally
                ' The connection is closed here only when this method owns it. A transaction's
                ' connection stays open so the caller can run more commands and then commit or
                ' roll back.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail) As Integer
            ' Nothing for criteria selects the primary-key WHERE clause, so the object's
            ' CashExchangeDetailId decides which row changes.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, Nothing, Nothing, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction) As Integer
            ' The full Update takes criteria before transaction, so the Nothing here is the
            ' criteria and the key path is used.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, Nothing, transaction, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key-based update inside the caller's transaction, with the database chosen by name.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, Nothing, transaction, connectionStringName)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="criteria">dynamic clause for selection</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, criteria As String) As Integer
            ' With non-empty criteria, every matching row receives the same SET values and the
            ' object's key is ignored. Empty criteria falls back to the key.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, criteria, Nothing, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="criteria">dynamic clause for selection</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, criteria As String, connectionStringName As String) As Integer
            ' Criteria-based update against a named connection, without a transaction.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, criteria, Nothing, connectionStringName)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="criteria">dynamic clause for selection</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, criteria As String, transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction on the default connection.
            Dim affectedRecords As Int32 = Update(x_cashexchangedetail, criteria, transaction, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Updates a record in the x_CashExchangeDetail table.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="criteria">dynamic clause for selection</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        Public Shared Function Update(x_cashexchangedetail As x_CashExchangeDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Returns the row count from ExecuteNonQuery, or 0 without touching the database when
            ' no property has a value.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' The builder first holds only the SET list; the update verb is added in front once
            ' the list is known to be non-empty.
            Dim sb As New StringBuilder
            ' Each property with a value adds one "Column = marker" pair, and properties with no
            ' value are left out so their columns keep their stored values. A comma goes in only
            ' when the builder already holds a pair, so setting ReceiptQuantity and LastModifiedOn
            ' gives "ReceiptQuantity = m1, LastModifiedOn = m2".
            If x_cashexchangedetail.CashExchangeId.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("CashExchangeId = {0}", db.BuildParameterName("CashExchangeId"))
            End If
            If x_cashexchangedetail.DenominationId.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("DenominationId = {0}", db.BuildParameterName("DenominationId"))
            End If
            If x_cashexchangedetail.ReceiptQuantity.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("ReceiptQuantity = {0}", db.BuildParameterName("ReceiptQuantity"))
            End If
            If x_cashexchangedetail.PaymentQuantity.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("PaymentQuantity = {0}", db.BuildParameterName("PaymentQuantity"))
            End If
            If x_cashexchangedetail.Createdby.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("Createdby = {0}", db.BuildParameterName("Createdby"))
            End If
            ' Unlike in Insert, a CreatedOn of DateTime.MinValue still enters the SET list here;
            ' it becomes NULL when the parameters are added below.
            If x_cashexchangedetail.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_cashexchangedetail.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_cashexchangedetail.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If

                sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' An object with no values produces no SET list, so the method returns 0 before any
            ' SQL runs, even when criteria is given.
            If sb.Length = 0 Then
                Return 0
            End If
            ' On the key path, the row is matched on CashExchangeDetailId and its parameter is
            ' added later. On the criteria path, the text is appended as given after where, so it
            ' must be a complete SQL condition such as "CashExchangeId = 3".
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat("  where  CashExchangeDetailId = {0}", db.BuildParameterName("CashExchangeDetailId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            ' Example: with only ReceiptQuantity set and no criteria, the text becomes "update
            ' x_CashExchangeDetail set ReceiptQuantity = m  where  CashExchangeDetailId = k".
            sb.Insert(0, "update x_CashExchangeDetail set ")
            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sb.ToString())
            ' Parameters are added under exactly the HasValue tests used to build the text, so
            ' every marker has a matching parameter and there are none extra. Changing one block
            ' without the other breaks the command.
            If x_cashexchangedetail.CashExchangeId.HasValue Then

                ' Int32.MinValue means "set this column to NULL". For example, ReceiptQuantity =
                ' Int32.MinValue writes NULL, while a ReceiptQuantity with no value leaves the
                ' column as it was.
                If x_cashexchangedetail.CashExchangeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashExchangeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashExchangeId"), DbType.Int32, x_cashexchangedetail.CashExchangeId)
                End If
            End If
            If x_cashexchangedetail.DenominationId.HasValue Then

                If x_cashexchangedetail.DenominationId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DenominationId"), DbType.Int32, x_cashexchangedetail.DenominationId)
                End If
            End If
            If x_cashexchangedetail.ReceiptQuantity.HasValue Then

                If x_cashexchangedetail.ReceiptQuantity.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReceiptQuantity"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReceiptQuantity"), DbType.Int32, x_cashexchangedetail.ReceiptQuantity)
                End If
            End If
            If x_cashexchangedetail.PaymentQuantity.HasValue Then

                If x_cashexchangedetail.PaymentQuantity.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentQuantity"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PaymentQuantity"), DbType.Int32, x_cashexchangedetail.PaymentQuantity)
                End If
            End If
            If x_cashexchangedetail.Createdby.HasValue Then

                If x_cashexchangedetail.Createdby.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Createdby"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Createdby"), DbType.Int32, x_cashexchangedetail.Createdby)
                End If
            End If
            If x_cashexchangedetail.CreatedOn.HasValue Then

                ' DateTime.Compare returns 0 only when the date equals MinValue exactly, and that
                ' case writes NULL.
                If DateTime.Compare(x_cashexchangedetail.CreatedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashexchangedetail.CreatedOn)
                End If
            End If
            If x_cashexchangedetail.LastModifiedBy.HasValue Then

                If x_cashexchangedetail.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashexchangedetail.LastModifiedBy)
                End If
            End If
            If x_cashexchangedetail.LastModifiedOn.HasValue Then

                If DateTime.Compare(x_cashexchangedetail.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashexchangedetail.LastModifiedOn)
                End If
            End If
            ' This matches the where choice above: the key parameter exists only on the key path,
            ' because a criteria string has no marker for it.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashExchangeDetailId"), DbType.Int32, x_cashexchangedetail.CashExchangeDetailId)
            End If
            Dim affectedRecords As Int32
            Try
                ' Same connection rule as Insert: only a call without a transaction closes the
                ' connection in Finally.
                If transaction Is Nothing Then
                    affectedRecords = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRecords = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            ' With criteria this can exceed 1; on the key path it is 0 when no row has that key.
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes a record from the x_CashExchangeDetail table by its primary key.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(x_cashexchangedetail As x_CashExchangeDetail) As Integer
            ' Nothing for criteria takes the key path, so the object passed in must not be
            ' Nothing.
            Dim affectedRecords As Int32 = Delete(x_cashexchangedetail, Nothing, Nothing, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes a record from the x_CashExchangeDetail table by its primary key.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction) As Integer
            ' Key delete inside the caller's transaction; the connection is left open for that
            ' transaction.
            Dim affectedRecords As Int32 = Delete(x_cashexchangedetail, Nothing, transaction, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes a record from the x_CashExchangeDetail table by its primary key.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="transaction">Transaction object</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(x_cashexchangedetail As x_CashExchangeDetail, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Key delete inside the caller's transaction, with the database chosen by name.
            Dim affectedRecords As Int32 = Delete(x_cashexchangedetail, Nothing, transaction, connectionStringName)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes records from the x_CashExchangeDetail table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(criteria As String) As Integer
            ' The object argument is Nothing, so criteria must be non-empty: an empty string
            ' selects the key path, which reads CashExchangeDetailId from the object.
            Dim affectedRecords As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes records from the x_CashExchangeDetail table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            ' Same precondition as the criteria-only overload above, against a named connection.
            Dim affectedRecords As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes records from the x_CashExchangeDetail table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <param name="transaction">Transaction object</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            ' Same precondition on criteria; the delete joins the caller's transaction.
            Dim affectedRecords As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Deletes records from the x_CashExchangeDetail table by primary key or by criteria.
        ''' </summary>
        ''' <param name="x_cashexchangedetail">x_CashExchangeDetail object.</param>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <param name="transaction">Transaction object</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        ''' <returns>Number of affected records</returns>
        Public Shared Function Delete(x_cashexchangedetail As x_CashExchangeDetail, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            ' Builds either a key delete or a criteria delete and returns the number of rows
            ' removed.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sb As New StringBuilder
            sb.AppendFormat("delete from x_CashExchangeDetail")
            ' Empty criteria deletes the single row whose CashExchangeDetailId equals the
            ' object's. Otherwise every row matching the condition is removed, so "CashExchangeId
            ' = 3" deletes all rows with CashExchangeId 3.
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where CashExchangeDetailId =  {0}", db.BuildParameterName("CashExchangeDetailId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            Dim dbCommand As DbCommand = db.GetSqlStringCommand(sb.ToString())
            ' The key parameter is added only on the key path, mirroring the text built above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CashExchangeDetailId"), DbType.Int32, x_cashexchangedetail.CashExchangeDetailId)
            End If
            Dim affectedRecords As Int32
            Try
                If transaction Is Nothing Then
                    affectedRecords = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRecords = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch e As Exception
                Throw e
            Finally
                ' A caller-supplied transaction keeps its connection open here too.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return affectedRecords
        End Function
        ''' <summary>
        ''' Gets records from the x_CashExchangeDetail table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        ''' <returns>List of x_CashExchangeDetail objects.</returns>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of x_CashExchangeDetail)
            ' select * is needed because BuildList reads all nine columns by name. Criteria is
            ' appended as given after where, and empty or Nothing criteria returns the whole
            ' table.
            Dim sql As String = "select * from x_CashExchangeDetail"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbDataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader on the Database object returns an IDataReader, which is cast here
                ' to DbDataReader for BuildList.
                dbDataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                ' BuildList reads the reader to the end before Return, so closing it in Finally
                ' does not cut the results short.
                Return BuildList(dbDataReader)
            Catch e As Exception
                Throw e
            Finally
                ' Closes the reader on both success and failure. If ExecuteReader itself failed,
                ' the reader is still Nothing and this step is skipped.
                If dbDataReader IsNot Nothing AndAlso dbDataReader.IsClosed = False Then
                    dbDataReader.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Gets all records from the x_CashExchangeDetail table.
        ''' </summary>
        ''' <returns>List of x_CashExchangeDetail objects.</returns>
        Public Shared Function Retrieve() As List(Of x_CashExchangeDetail)
            ' Empty criteria and an empty connection name mean every row from the default
            ' database.
            Dim objects As List(Of x_CashExchangeDetail) = Retrieve(String.Empty, String.Empty)
            Return objects
        End Function
        ''' <summary>
        ''' Gets records from the x_CashExchangeDetail table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">dynamic criteria</param>
        ''' <returns>List of x_CashExchangeDetail objects.</returns>
        Public Shared Function Retrieve(criteria As String) As List(Of x_CashExchangeDetail)
            ' Filters with the caller's condition on the default connection.
            Dim objects As List(Of x_CashExchangeDetail) = Retrieve(criteria, String.Empty)
            Return objects
        End Function
        ''' <summary>
        ''' Gets a record from the x_CashExchangeDetail table by its primary key.
        ''' </summary>
        ''' <param name="cashexchangedetailid">cashexchangedetailid</param>
        ''' <param name="connectionStringName">Connection String name, from Web.config</param>
        ''' <returns>x_CashExchangeDetail object.</returns>
        Public Shared Function RetrieveByKey(cashexchangedetailid As Integer, connectionStringName As String) As x_CashExchangeDetail

            ' The integer key is formatted straight into the criteria, so 42 gives
            ' "CashExchangeDetailId = 42". Returns Nothing when no row matches and otherwise the
            ' first row.
            Dim objects As List(Of x_CashExchangeDetail) = Retrieve(String.Format("CashExchangeDetailId = {0}", cashexchangedetailid), connectionStringName)
            If objects.Count = 0 Then
                Return Nothing
            Else
                Return objects(0)
            End If

        End Function
        ''' <summary>
        ''' Gets a record from the x_CashExchangeDetail table by its primary key.
        ''' </summary>
        ''' <param name="cashexchangedetailid">cashexchangedetailid</param>
        ''' <returns>x_CashExchangeDetail object.</returns>
        Public Shared Function RetrieveByKey(cashexchangedetailid As Integer) As x_CashExchangeDetail

            ' Uses the default connection string.
            Dim [object] As x_CashExchangeDetail = RetrieveByKey(cashexchangedetailid, String.Empty)
            Return [object]

        End Function
        ''' <summary>
        ''' Reads every remaining row into a new object. A NULL column leaves that property at the
        ''' new object's default instead of assigning it, and no rows gives an empty list, not
        ''' Nothing.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of x_CashExchangeDetail)
            Dim results As New List(Of x_CashExchangeDetail)()
            Do While dataReader.Read()
                Dim c As New x_CashExchangeDetail()
                If Not IsDBNull(dataReader("CashExchangeDetailId")) Then
                    ' CInt and CDate convert the boxed column values; a value that cannot convert
                    ' throws and stops the whole list.
                    c.CashExchangeDetailId = CInt(dataReader("CashExchangeDetailId"))
                End If
                If Not IsDBNull(dataReader("CashExchangeId")) Then
                    c.CashExchangeId = CInt(dataReader("CashExchangeId"))
                End If
                If Not IsDBNull(dataReader("DenominationId")) Then
                    c.DenominationId = CInt(dataReader("DenominationId"))
                End If
                If Not IsDBNull(dataReader("ReceiptQuantity")) Then
                    c.ReceiptQuantity = CInt(dataReader("ReceiptQuantity"))
                End If
                If Not IsDBNull(dataReader("PaymentQuantity")) Then
                    c.PaymentQuantity = CInt(dataReader("PaymentQuantity"))
                End If
                If Not IsDBNull(dataReader("Createdby")) Then
                    c.Createdby = CInt(dataReader("Createdby"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    c.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    c.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    c.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                ' Rows are added in the order the reader returns them; the query has no order by,
                ' so that order is whatever the database produces.
                results.Add(c)
            Loop
            Return results
        End Function

        ''' <summary>
        ''' Copies DataTable rows into objects by matching every public property of
        ''' x_CashExchangeDetail to a column of the same name. A table with no rows returns Nothing,
        ''' not an empty list, unlike BuildList.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of x_CashExchangeDetail)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim objects As New List(Of x_CashExchangeDetail)()
            Dim obj As New x_CashExchangeDetail()
            ' Property metadata is read once from a throwaway instance and reused for every row.
            Dim properties() As PropertyInfo = obj.GetType().GetProperties()
            Dim dr As DataRow = Nothing
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                obj = New x_CashExchangeDetail()
                For Each prop As PropertyInfo In properties
                    ' Every property needs a column of the same name, because the DataRow indexer
                    ' throws for a missing one. DBNull becomes Nothing, which leaves a nullable
                    ' property without a value.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(obj, Nothing, Nothing)
                    Else
                        ' The cell value is assigned as stored, so its type must fit the
                        ' property's type; SetValue does no conversion, for example from Decimal
                        ' to Int32.
                        prop.SetValue(obj, dr(prop.Name), Nothing)
                    End If
                Next
                objects.Add(obj)
            Next
            obj = Nothing
            properties = Nothing
            Return objects
        End Function
        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first element and one row
        ''' per list element. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(x_cashexchangedetailList As List(Of x_CashExchangeDetail)) As DataTable
            If x_cashexchangedetailList.Count = 0 Then
                Return Nothing
            End If
            ' The column layout comes from the first element's runtime type, so every element must
            ' expose the same properties.
            Dim properties() As PropertyInfo = x_cashexchangedetailList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            For i As Integer = 0 To properties.Length - 1
                Dim [property] As PropertyInfo = properties(i)
                ' Nullable properties are unwrapped because DataColumn does not accept Nullable
                ' types. For example, Nullable(Of Int32) prints as
                ' System.Nullable`1[System.Int32]; the substring from "[" is [System.Int32],
                ' removing the brackets leaves System.Int32, and Type.GetType resolves that
                ' ignoring case and without throwing.
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            Dim dr As DataRow
            ' Rows keep the list's order, so row i of the table corresponds to element i.
            For i As Integer = 0 To x_cashexchangedetailList.Count - 1
                Dim _x_cashexchangedetail As x_CashExchangeDetail = x_cashexchangedetailList(i)
                dr = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    ' A property that returns Nothing, including a nullable with no value, is
                    ' stored as DBNull so the row accepts it.
                    If [property].GetValue(_x_cashexchangedetail, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(_x_cashexchangedetail, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End Function
    End Class
End Namespace
