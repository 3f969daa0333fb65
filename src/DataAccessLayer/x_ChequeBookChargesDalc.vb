#Region "Namespace Reference"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Static data-access helpers for the x_ChequeBookCharges table. Insert, update, delete and
	''' select statements are built as parameterized SQL text through an Enterprise Library
	''' Database, and rows are mapped to and from x_ChequeBookCharges objects. Every public overload
	''' funnels into one worker per operation. That worker picks the database, runs the command with
	''' or without a caller's transaction, and closes the connection only when it was used outside a
	''' transaction.
	''' </summary>
	Public Class x_ChequeBookChargesDalc
	
		#Region "Custom Method App_Code"
		#region "Insert Overloads Method"

        ''' <summary>
        ''' The shorter Insert overloads only fill in defaults before calling the full worker: no
        ''' transaction, an empty connection name (which the worker resolves to the configured
        ''' default), and a local id variable whose new value is discarded when the caller did not
        ''' ask for it.
        ''' </summary>
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges)
            Dim ChequeBookChargesId As Integer = 0
            Insert(x_chequebookcharges, Nothing, String.Empty, ChequeBookChargesId)
        End Sub
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal connectionStringName As String)
            Dim ChequeBookChargesId As Integer = 0
            Insert(x_chequebookcharges, Nothing, connectionStringName, ChequeBookChargesId)
        End Sub
        ''' <summary>
        ''' These overloads pass the caller's variable ByRef down, so after the call it holds the
        ''' identity the database generated for the new row.
        ''' </summary>
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByRef ChequeBookChargesId As Integer)
            Insert(x_chequebookcharges, Nothing, String.Empty, ChequeBookChargesId)
        End Sub
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal connectionStringName As String, ByRef ChequeBookChargesId As Integer)
            Insert(x_chequebookcharges, Nothing, connectionStringName, ChequeBookChargesId)
        End Sub


        ''' <summary>
        ''' Transaction overloads let the insert join work already in progress; the caller owns the
        ''' transaction and its connection, so the worker leaves that connection open.
        ''' </summary>
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction, ByRef ChequeBookChargesId As Integer)
            Insert(x_chequebookcharges, transaction, String.Empty, ChequeBookChargesId)
        End Sub
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ChequeBookChargesId As Integer = 0
            Insert(x_chequebookcharges, transaction, connectionStringName, ChequeBookChargesId)
        End Sub
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction)
            Dim ChequeBookChargesId As Integer = 0
            Insert(x_chequebookcharges, transaction, String.Empty, ChequeBookChargesId)
        End Sub


        ''' <summary>
        ''' Full insert worker: builds one batch that inserts all eight data columns and then
        ''' selects scope_identity(), reads that single value back through ExecuteScalar and stores
        ''' it in ChequeBookChargesId. The key column itself is never written, so the table must
        ''' generate it.
        ''' </summary>
        Overloads Public Shared Sub Insert(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChequeBookChargesId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to the connection string name held by
            ' ConfigManager; any other name must match a configured connection string.
            If String.IsNullOrEmpty(connectionStringName) Then

                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()
            sqlQuery.Append("insert into x_ChequeBookCharges(")

            ' Column list order must stay aligned with the placeholder list appended below; a
            ' column added here needs a matching placeholder and parameter.
            sqlQuery.Append("[AccountHeadId], [AccountHeadIdMapped], [Charges], [IsPerLeafCharge], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
            ' "AccountHeadId" becomes "@AccountHeadId"; the same call is used when the parameter
            ' is added, which keeps the names identical.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountHeadIdMapped"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Charges"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("IsPerLeafCharge"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' Running scope_identity in the same batch returns the identity produced by this
            ' insert in this scope, not one from another session or from a trigger's scope.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' objValue is reused for each column: an unset nullable property becomes DBNull, so
            ' the column is stored as NULL rather than being left out of the statement.
            Dim objValue As Object
            If x_chequebookcharges.AccountHeadId.HasValue Then
                objValue = x_chequebookcharges.AccountHeadId
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, objValue)
            If x_chequebookcharges.AccountHeadIdMapped.HasValue Then
                objValue = x_chequebookcharges.AccountHeadIdMapped
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadIdMapped"), DbType.Int32, objValue)
            If x_chequebookcharges.Charges.HasValue Then
                objValue = x_chequebookcharges.Charges
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Charges"), DbType.Decimal, objValue)
            If x_chequebookcharges.IsPerLeafCharge.HasValue Then
                objValue = x_chequebookcharges.IsPerLeafCharge
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsPerLeafCharge"), DbType.Boolean, objValue)
            If x_chequebookcharges.CreatedBy.HasValue Then
                objValue = x_chequebookcharges.CreatedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
            ' Dates also treat DateTime.MinValue as "no value" and store NULL; the integer,
            ' decimal and boolean columns have no such sentinel here, so Integer.MinValue would be
            ' inserted as an actual number.
            If x_chequebookcharges.CreatedOn.HasValue AndAlso x_chequebookcharges.CreatedOn.Value <> DateTime.MinValue Then
                objValue = x_chequebookcharges.CreatedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
            If x_chequebookcharges.LastModifiedBy.HasValue Then
                objValue = x_chequebookcharges.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)
            If x_chequebookcharges.LastModifiedOn.HasValue AndAlso x_chequebookcharges.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = x_chequebookcharges.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)
            Try

                ' Without a transaction the Database manages the connection itself; with one, the
                ' command runs on the transaction's connection. CInt converts the decimal that
                ' scope_identity yields, so 17D becomes 17.
                If transaction Is Nothing Then
                    ChequeBookChargesId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    ChequeBookChargesId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method did not receive a transaction,
                ' since the caller still needs a transaction's connection for later commands and
                ' for commit or rollback.
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
        #end Region

		#Region "Update Overloads Method"
		
        
        ''' <summary>
        ''' Update overloads without a criteria argument pass Nothing, which makes the worker match
        ''' the row by the entity's ChequeBookChargesId.
        ''' </summary>
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' With criteria, the text replaces the key match, so the same SET values are applied to
        ''' every row the condition selects.
        ''' </summary>
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(x_chequebookcharges, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function


        ''' <summary>
        ''' Full update worker: builds a SET list only from properties that have a value, adds a
        ''' parameter for each of them, and returns the row count reported by ExecuteNonQuery.
        ''' Properties left as Nothing are omitted and their columns keep their stored values. To
        ''' store NULL, a caller sets Integer.MinValue, Decimal.MinValue or DateTime.MinValue
        ''' instead.
        ''' </summary>
        Overloads Public Shared Function Update(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()
            ' The separator is written only when the builder already holds an assignment, so the
            ' list never starts with a comma. Example: with AccountHeadId = 5, LastModifiedOn set
            ' and everything else Nothing, this gives "AccountHeadId = @AccountHeadId,
            ' LastModifiedOn = @LastModifiedOn" on SQL Server.
            If x_chequebookcharges.AccountHeadId.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If x_chequebookcharges.AccountHeadIdMapped.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("AccountHeadIdMapped = {0}", db.BuildParameterName("AccountHeadIdMapped"))
            End If
            If x_chequebookcharges.Charges.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("Charges = {0}", db.BuildParameterName("Charges"))
            End If
            If x_chequebookcharges.IsPerLeafCharge.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("IsPerLeafCharge = {0}", db.BuildParameterName("IsPerLeafCharge"))
            End If
            If x_chequebookcharges.CreatedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If x_chequebookcharges.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If x_chequebookcharges.LastModifiedBy.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If x_chequebookcharges.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
						sqlQuery.Append(", ")
				End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property has a value there is nothing to set, so 0 is returned without
            ' opening a connection, even if criteria would match rows.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' The criteria string is appended unchanged after "where", so it must be valid SQL for
            ' this table; with no criteria the key placeholder is used and its parameter is added
            ' near the end.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  ChequeBookChargesId = {0}", db.BuildParameterName("ChequeBookChargesId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' The statement prefix is inserted only now, because the empty-builder checks above
            ' rely on the builder holding nothing but SET assignments. Continuing the example
            ' gives "update x_ChequeBookCharges set AccountHeadId = @AccountHeadId, LastModifiedOn
            ' = @LastModifiedOn  where  ChequeBookChargesId = @ChequeBookChargesId".
            sqlQuery.Insert(0, "update x_ChequeBookCharges set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each HasValue test here repeats the one used while building the SET list, so exactly
            ' one parameter exists per placeholder. Changing one test without the other leaves
            ' either a placeholder without a value or a parameter the text never uses.
            If x_chequebookcharges.AccountHeadId.HasValue Then
				' Integer.MinValue is the sentinel that writes NULL, since a Nothing value would
				' have dropped the column from the statement altogether.
				If x_chequebookcharges.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_chequebookcharges.AccountHeadId)
                End If
            End If
            If x_chequebookcharges.AccountHeadIdMapped.HasValue Then
				If x_chequebookcharges.AccountHeadIdMapped.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadIdMapped"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadIdMapped"), DbType.Int32, x_chequebookcharges.AccountHeadIdMapped)
                End If
            End If
            If x_chequebookcharges.Charges.HasValue Then
				If x_chequebookcharges.Charges.Value = Decimal.MinValue Then
						db.AddInParameter(dbCommand, db.BuildParameterName("Charges"), DbType.Decimal, DBNull.Value)
				Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Charges"), DbType.Decimal, x_chequebookcharges.Charges)
                End If
            End If
            ' The boolean column has no sentinel, so through this method it can be set to True or
            ' False but never back to NULL.
            If x_chequebookcharges.IsPerLeafCharge.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsPerLeafCharge"), DbType.Boolean, x_chequebookcharges.IsPerLeafCharge)
            End If
            If x_chequebookcharges.CreatedBy.HasValue Then
				If x_chequebookcharges.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chequebookcharges.CreatedBy)
                End If
            End If
            If x_chequebookcharges.CreatedOn.HasValue Then
				If x_chequebookcharges.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chequebookcharges.CreatedOn)
                End If
            End If
            If x_chequebookcharges.LastModifiedBy.HasValue Then
				If x_chequebookcharges.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chequebookcharges.LastModifiedBy)
                End If
            End If
            If x_chequebookcharges.LastModifiedOn.HasValue Then
				If x_chequebookcharges.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chequebookcharges.LastModifiedOn)
                End If
            End If
            ' Mirrors the where-clause choice above: the key parameter exists only when the key
            ' placeholder was written.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookChargesId"), DbType.Int32, x_chequebookcharges.ChequeBookChargesId)
            End If
            Dim rowsAffected As Integer = 0
            ' Transaction handling matches Insert: the command joins a caller's transaction when
            ' given one, and only a connection used outside a transaction is closed afterwards.
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
        #end Region

		#Region "Delete Overloads Method"
		
		
        ''' <summary>
        ''' Entity overloads delete by the entity's ChequeBookChargesId; criteria overloads pass
        ''' Nothing for the entity and delete every row their condition matches.
        ''' </summary>
        Overloads Public Shared Function Delete(ByVal x_chequebookcharges As x_ChequeBookCharges) As Integer
            Dim rowsAffected As Integer = Delete(x_chequebookcharges, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Delete(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(x_chequebookcharges, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Delete(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(x_chequebookcharges, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function
        Overloads Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function
        ''' <summary>
        ''' Full delete worker returning the affected row count. The entity is read only when
        ''' criteria is empty, so at least one of the two must be supplied; criteria is placed
        ''' verbatim after "where".
        ''' </summary>
        Overloads Public Shared Function Delete(ByVal x_chequebookcharges As x_ChequeBookCharges, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()
            sqlQuery.AppendFormat("delete from x_ChequeBookCharges")
            If String.IsNullOrEmpty(criteria) Then
                ' With an entity whose key is 42, this gives "delete from x_ChequeBookCharges
                ' where ChequeBookChargesId =  @ChequeBookChargesId" with the parameter set to 42
                ' (SQL Server prefix).
                sqlQuery.AppendFormat(" where ChequeBookChargesId =  {0}", db.BuildParameterName("ChequeBookChargesId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookChargesId"), DbType.Int32, x_chequebookcharges.ChequeBookChargesId)
            End If
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
        #end Region

		#Region "Retrieve Method"
		

        ''' <summary>
        ''' Full select worker: reads all columns of the rows matching the optional criteria and
        ''' maps each row through BuildList. Empty or Nothing criteria returns the whole table; no
        ''' match returns an empty list, not Nothing.
        ''' </summary>
        Overloads Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChequeBookCharges)
            Dim sqlQuery As String = "select * from x_ChequeBookCharges"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery &= " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            ' The reader is declared outside Try so Finally can close it even when BuildList fails
            ' partway; it stays Nothing if ExecuteReader itself throws.
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function
        Overloads Public Shared Function Retrieve() As List(Of x_ChequeBookCharges)
            Dim x_chequebookchargesList As List(Of x_ChequeBookCharges) = Retrieve(String.Empty, String.Empty)
            Return x_chequebookchargesList
        End Function
        Overloads Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ChequeBookCharges)
            Dim x_chequebookchargesList As List(Of x_ChequeBookCharges) = Retrieve(criteria, String.Empty)
            Return x_chequebookchargesList
        End Function


        ''' <summary>
        ''' Builds criteria from the integer key, so 42 produces "select * from x_ChequeBookCharges
        ''' where ChequeBookChargesId = 42". Returns Nothing when no row has that key, otherwise the
        ''' first item of the list.
        ''' </summary>
        Overloads Public Shared Function RetrieveByKey(ByVal chequebookchargesid As Integer, ByVal connectionStringName As String) As x_ChequeBookCharges
            Dim x_chequebookchargesList As List(Of x_ChequeBookCharges) = Retrieve(String.Format("ChequeBookChargesId = {0}", chequebookchargesid), connectionStringName)
            If x_chequebookchargesList.Count = 0 Then
                Return Nothing
            End If
            Return x_chequebookchargesList(0)
        End Function
        Overloads Public Shared Function RetrieveByKey(ByVal chequebookchargesid As Integer) As x_ChequeBookCharges
            Dim x_chequebookcharges As x_ChequeBookCharges = RetrieveByKey(chequebookchargesid, String.Empty)
            Return x_chequebookcharges
        End Function
		#End Region

		#End Region
		
		

		#region "Helper Methods"

		#Region "Build List From DataReader"
		''' <summary>
		''' Reads the reader to its end and makes one object per row; closing the reader is left to
		''' the caller. Each listed column must be present in the result set. A NULL column is
		''' skipped and leaves the property at the value a new x_ChequeBookCharges has.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChequeBookCharges)
			Dim x_chequebookchargesList As New List(Of x_ChequeBookCharges)
			Dim x_chequebookcharges As x_ChequeBookCharges
			
			Do While dataReader.Read()
					x_chequebookcharges = New x_ChequeBookCharges()
					
					If Not IsDBNull(dataReader("ChequeBookChargesId")) Then x_chequebookcharges.ChequeBookChargesId = Convert.ToInt32(dataReader("ChequeBookChargesId"))
					If Not IsDBNull(dataReader("AccountHeadId")) Then x_chequebookcharges.AccountHeadId = Convert.ToInt32(dataReader("AccountHeadId"))
					If Not IsDBNull(dataReader("AccountHeadIdMapped")) Then x_chequebookcharges.AccountHeadIdMapped = Convert.ToInt32(dataReader("AccountHeadIdMapped"))
					If Not IsDBNull(dataReader("Charges")) Then x_chequebookcharges.Charges = Convert.ToDecimal(dataReader("Charges"))
					If Not IsDBNull(dataReader("IsPerLeafCharge")) Then x_chequebookcharges.IsPerLeafCharge = Convert.ToBoolean(dataReader("IsPerLeafCharge"))
					If Not IsDBNull(dataReader("CreatedBy")) Then x_chequebookcharges.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
					If Not IsDBNull(dataReader("CreatedOn")) Then x_chequebookcharges.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
					If Not IsDBNull(dataReader("LastModifiedBy")) Then x_chequebookcharges.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
					If Not IsDBNull(dataReader("LastModifiedOn")) Then x_chequebookcharges.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
					x_chequebookchargesList.Add(x_chequebookcharges)
			Loop
			Return x_chequebookchargesList
		End Function
		#End Region

		#Region "Convert DataTable To List Of Objects"
		''' <summary>
		''' Maps each row to a new object by matching every public property name of
		''' x_ChequeBookCharges to a column of the same name, so the table needs a column for each
		''' property. Returns Nothing rather than an empty list when the table has no rows.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChequeBookCharges)
			If dt.Rows.Count = 0 Then Return Nothing
			Dim x_chequebookchargesList As New List(Of x_ChequeBookCharges)
			Dim x_chequebookcharges As New x_ChequeBookCharges
			' The property array is taken once from a template object and reused for every row,
			' since all rows map to the same type.
			Dim props As PropertyInfo() = x_chequebookcharges.[GetType]().GetProperties()

			Dim dr As DataRow
			Dim i As Integer
			Do While i < dt.Rows.Count

				dr = dt.Rows(i)
				x_chequebookcharges = New x_ChequeBookCharges()

				For Each pi As PropertyInfo In props
					' DBNull becomes Nothing; other values are assigned as stored, so the column's
					' data type must be assignable to the property type or SetValue throws.
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(x_chequebookcharges, Nothing, Nothing)
					Else
						pi.SetValue(x_chequebookcharges, dr(pi.Name), Nothing)
					End If
				Next
				x_chequebookchargesList.Add(x_chequebookcharges)
				i += 1
			Loop
			x_chequebookcharges = Nothing
			props = Nothing
			Return x_chequebookchargesList
		End Function
		#End Region

		#Region "Convert List Of Objects To DataTable"
		''' <summary>
		''' Builds a DataTable with one column per public property of the first item and one row per
		''' item, the reverse of ToListOfObjects. Returns Nothing for an empty list.
		''' </summary>
		Public Shared Function ToDataTable(ByVal x_chequebookchargesList As List(Of x_ChequeBookCharges)) As DataTable
			If x_chequebookchargesList.Count = 0 Then Return Nothing
			Dim props As PropertyInfo() = x_chequebookchargesList(0).[GetType]().GetProperties()
			Dim dt As New DataTable()
			Dim i As Integer = 0
			Do While i < props.Length
				Dim pi As PropertyInfo = props(i)
				' DataColumn cannot hold a Nullable type, so the inner type name is cut from the
				' type's text: "System.Nullable`1[System.Int32]" becomes "[System.Int32]", then
				' "System.Int32" once the brackets are removed. Type.GetType is called with
				' throwOnError False and ignoreCase True.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If
				i += 1
			Loop
			Dim dr As DataRow
			i = 0
			Do While i < x_chequebookchargesList.Count
				Dim x_chequebookcharges As x_ChequeBookCharges = x_chequebookchargesList(i)
				dr = dt.NewRow()
				For Each pi As PropertyInfo In props
					' Nothing values, such as unset nullable properties, are stored as DBNull so
					' the row accepts them in the underlying-type column.
					If pi.GetValue(x_chequebookcharges, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(x_chequebookcharges, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
				i += 1
			Loop
			dr = Nothing
			props = Nothing
			Return dt
		End Function
		#End Region

		#End Region
		

	End Class
End Namespace
