Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
 
    ''' <summary>
    ''' Stateless data access for the x_pdc table. Every member is Shared, and each call creates its
    ''' own Database from DatabaseFactory, so no connection or command outlives a call. Insert,
    ''' Update and Delete each have one full overload that does the work. The shorter ones only fill
    ''' in defaults (no transaction, an empty connection name, a throwaway key) and forward to it.
    ''' </summary>
    Public Class x_pdcDalc
        
        ''' <summary>
        ''' Forwards with no transaction and the default connection. The new key lands in a local
        ''' and is discarded, so callers that need the identity must use an overload with a ByRef
        ''' PdcId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc)
            Dim PdcId As Int32 = 0
            Insert(x_pdc, Nothing, String.Empty, PdcId)
        End Sub
        
        ''' <summary>
        ''' Same as the plain overload but against the named connection; the generated key is
        ''' discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal connectionStringName As String)
            Dim PdcId As Int32 = 0
            Insert(x_pdc, Nothing, connectionStringName, PdcId)
        End Sub
        
        ''' <summary>
        ''' Returns the generated identity through PdcId, using the default connection and no
        ''' transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByRef PdcId As Int32)
            Insert(x_pdc, Nothing, String.Empty, PdcId)
        End Sub
        
        ''' <summary>
        ''' Named connection and no transaction; the identity is returned through PdcId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal connectionStringName As String, ByRef PdcId As Int32)
            Insert(x_pdc, Nothing, connectionStringName, PdcId)
        End Sub
        
        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection name and returns the
        ''' identity through PdcId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction, ByRef PdcId As Int32)
            Insert(x_pdc, transaction, String.Empty, PdcId)
        End Sub
        
        ''' <summary>
        ''' Transaction plus named connection; the new key is discarded here.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim PdcId As Int32 = 0
            Insert(x_pdc, transaction, connectionStringName, PdcId)
        End Sub
        
        ''' <summary>
        ''' Transaction on the default connection name; the new key is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction)
            Dim PdcId As Int32 = 0
            Insert(x_pdc, transaction, String.Empty, PdcId)
        End Sub
        
        ''' <summary>
        ''' Writes one row and reports the database-generated PdcId back through the ByRef argument.
        ''' The column list, the VALUES placeholders and the AddInParameter calls below must stay in
        ''' the same order and use the same names. A column added to one of them and not the others
        ''' breaks the statement. PdcId itself is never inserted, so the table must produce it.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PdcId As Int32)                                            
            Dim db As Database
            ' Nothing and "" are treated alike, so every shorter overload that passes String.Empty
            ' ends up on ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQuery As New Text.StringBuilder

            sqlQuery.Append("insert into x_pdc(") 
            ' All eighteen columns are always listed, even when the property is empty. Empty ones
            ' receive DBNull below rather than being left out, so a column default in the table is
            ' not used for them on this path.
            sqlQuery.Append("[ClearingTransactionId], [AccountId], [BankListId], [BranchListId], [Remarks], [InstrumentTypeId], [InstrumentNumber], [InstrumentDate], [Amount], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ClearedOn], [ClearedBy], [Status]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, so with a SQL Server database the
            ' placeholder reads @ClearingTransactionId. The same call is repeated when adding the
            ' parameter so the names match exactly.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("ClearingTransactionId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BankListId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("BranchListId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("InstrumentTypeId"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("InstrumentNumber"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("InstrumentDate"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Amount"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ClearedOn"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("ClearedBy"))
            sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Status"))
            sqlQuery.Append(")")
            ' The INSERT and the SELECT travel as one batch. scope_identity() returns the identity
            ' value created by that insert in this same scope, which ExecuteScalar then reads as
            ' the first column of the first row.
            sqlQuery.Append(" select scope_identity()")

            ' The text becomes a CommandType.Text command; the parameters are attached to it
            ' afterwards, before it runs.
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' One holder is reused for every parameter. Each If/Else below assigns it before its
            ' AddInParameter, so no value carries over from one column into the next.
            Dim dbValue As Object = Nothing
            
            ' Nullable properties without a value are sent as DBNull.Value, which stores NULL in
            ' the column.
            If (x_pdc.ClearingTransactionId.HasValue) Then
                dbValue = x_pdc.ClearingTransactionId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, dbValue)
            If (x_pdc.AccountId.HasValue) Then
                dbValue = x_pdc.AccountId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, dbValue)
            If (x_pdc.BankListId.HasValue) Then
                dbValue = x_pdc.BankListId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, dbValue)
            If (x_pdc.BranchListId.HasValue) Then
                dbValue = x_pdc.BranchListId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, dbValue)
            ' String columns test for Nothing instead of HasValue. An empty string is not Nothing,
            ' so it is stored as an empty string, not NULL.
            If (x_pdc.Remarks IsNot Nothing) Then
                dbValue = x_pdc.Remarks
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, dbValue)
            If (x_pdc.InstrumentTypeId.HasValue) Then
                dbValue = x_pdc.InstrumentTypeId
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, dbValue)
            If (x_pdc.InstrumentNumber IsNot Nothing) Then
                dbValue = x_pdc.InstrumentNumber
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.String, dbValue)
            ' Dates also treat DateTime.MinValue as empty, so a property holding New DateTime() is
            ' stored as NULL. The integer and decimal columns here have no such check, so
            ' Int32.MinValue is written as a number, unlike in Update.
            If (x_pdc.InstrumentDate.HasValue AndAlso x_pdc.InstrumentDate.Value <> DateTime.MinValue) Then
                dbValue = x_pdc.InstrumentDate
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, dbValue)
            If (x_pdc.Amount.HasValue) Then
                dbValue = x_pdc.Amount
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, dbValue)
            If (x_pdc.EnteredBy.HasValue) Then
                dbValue = x_pdc.EnteredBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, dbValue)
            If (x_pdc.PassedBy.HasValue) Then
                dbValue = x_pdc.PassedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, dbValue)
            If (x_pdc.CreatedBy.HasValue) Then
                dbValue = x_pdc.CreatedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)
            If (x_pdc.CreatedOn.HasValue AndAlso x_pdc.CreatedOn.Value <> DateTime.MinValue) Then
                dbValue = x_pdc.CreatedOn
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)
            If (x_pdc.LastModifiedBy.HasValue) Then
                dbValue = x_pdc.LastModifiedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbValue)
            If (x_pdc.LastModifiedOn.HasValue AndAlso x_pdc.LastModifiedOn.Value <> DateTime.MinValue) Then
                dbValue = x_pdc.LastModifiedOn
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)
            If (x_pdc.ClearedOn.HasValue AndAlso x_pdc.ClearedOn.Value <> DateTime.MinValue) Then
                dbValue = x_pdc.ClearedOn
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ClearedOn"), DbType.DateTime, dbValue)
            If (x_pdc.ClearedBy.HasValue) Then
                dbValue = x_pdc.ClearedBy
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ClearedBy"), DbType.Int32, dbValue)
            If (x_pdc.Status.HasValue) Then
                dbValue = x_pdc.Status
            Else
                dbValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, dbValue)
            
            Try
                ' With no transaction, the Database opens a connection for this command alone.
                ' With a transaction, the command runs on the transaction's connection, so it
                ' commits or rolls back together with the caller's other work.
                If (transaction Is Nothing) Then
                    ' CInt turns the scope_identity() result into Int32. If it comes back as
                    ' DBNull the conversion throws, and PdcId keeps the value it had on entry.
                    PdcId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    PdcId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                
                ' The exception is passed on to the caller; PdcId is not assigned when the insert
                ' fails.
                Throw ex
            Finally
                ' The connection is closed only when this method owns it. With a caller's
                ' transaction, the connection belongs to that transaction and must stay open for
                ' later commands and for the commit or rollback.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then

                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If
            End Try

        End Sub
                
        ''' <summary>
        ''' Update by PdcId with no transaction and the default connection. Returns the rows
        ''' affected, or 0 when the object has nothing to set.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc) As Integer
            Dim Result As Integer = Update(x_pdc, Nothing, Nothing, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Update by PdcId inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction) As Integer
            Dim Result As Integer = Update(x_pdc, Nothing, transaction, String.Empty)
            Return Result
        End Function

        ''' <summary>
        ''' Update by PdcId inside the caller's transaction, on a named connection.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Result As Integer = Update(x_pdc, Nothing, transaction, connectionStringName)
            Return Result
        End Function
        
        ''' <summary>
        ''' Replaces the PdcId match with criteria, which is placed verbatim after WHERE. The
        ''' object's PdcId is then ignored, and every matching row receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal criteria As String) As Integer
            Dim Result As Integer = Update(x_pdc, criteria, Nothing, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Criteria update on a named connection, with no transaction.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Result As Integer = Update(x_pdc, criteria, Nothing, connectionStringName)
            Return Result
        End Function

        ''' <summary>
        ''' Criteria update inside the caller's transaction, on the default connection.
        ''' </summary>
        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim Result As Integer = Update(x_pdc, criteria, transaction, String.Empty)
            Return Result
        End Function

        Public Shared Function Update(ByVal x_pdc As x_pdc, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
                       
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            ' At first the builder holds only the SET assignments. Its emptiness therefore decides
            ' both when a comma is needed and, later, whether there is anything to update. The
            ' statement head is added last.
            Dim sqlQuery As New Text.StringBuilder
            
            If (x_pdc.ClearingTransactionId.HasValue) Then
                ' A comma goes in front of every assignment except the first, whichever property
                ' happens to come first.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("ClearingTransactionId = {0}", db.BuildParameterName("ClearingTransactionId"))
            End If
            If (x_pdc.AccountId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If (x_pdc.BankListId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("BankListId = {0}", db.BuildParameterName("BankListId"))
            End If
            If (x_pdc.BranchListId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
            End If
            ' Strings are included whenever they are not Nothing, and an empty string is written
            ' as an empty string. This method has no sentinel for writing NULL to Remarks or
            ' InstrumentNumber.
            If (x_pdc.Remarks IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If (x_pdc.InstrumentTypeId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("InstrumentTypeId = {0}", db.BuildParameterName("InstrumentTypeId"))
            End If
            If (x_pdc.InstrumentNumber IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
            End If
            ' Unlike Insert, a date holding DateTime.MinValue is still included in the SET list
            ' here; the parameter step below turns it into NULL.
            If (x_pdc.InstrumentDate.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
            End If
            If (x_pdc.Amount.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
            End If
            If (x_pdc.EnteredBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
            End If
            If (x_pdc.PassedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
            End If
            If (x_pdc.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (x_pdc.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (x_pdc.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (x_pdc.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If (x_pdc.ClearedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("ClearedOn = {0}", db.BuildParameterName("ClearedOn"))
            End If
            If (x_pdc.ClearedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("ClearedBy = {0}", db.BuildParameterName("ClearedBy"))
            End If
            If (x_pdc.Status.HasValue) Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                
                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
                                    
            ' With no assignment the statement would be "update x_pdc set  where ...", so the
            ' method returns 0 without opening a connection. Callers cannot tell this apart from
            ' an update that matched no rows.
            If sqlQuery.Length = 0 Then
                Return 0
            End If
            ' Without criteria, the row is matched by the object's PdcId. With criteria, that text
            ' is appended as is, and no PdcId parameter is added further down.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  PdcId = {0}", db.BuildParameterName("PdcId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If            
            
            ' The prefix is added only now, so the empty-builder test above saw nothing but
            ' assignments.
            sqlQuery.Insert(0, "update x_pdc set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Each HasValue test here mirrors the one that built the SET list, so every
            ' placeholder gets exactly one parameter. Changing one test without the other leaves a
            ' placeholder unbound or a parameter unused. Int32.MinValue is the way to ask for
            ' NULL, because a property left as Nothing already means "leave unchanged".
            If (x_pdc.ClearingTransactionId.HasValue) Then
                If (x_pdc.ClearingTransactionId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearingTransactionId"), DbType.Int32, x_pdc.ClearingTransactionId)
                End If
            End If
            If (x_pdc.AccountId.HasValue) Then
                If (x_pdc.AccountId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_pdc.AccountId)
                End If
            End If
            If (x_pdc.BankListId.HasValue) Then
                If (x_pdc.BankListId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankListId"), DbType.Int32, x_pdc.BankListId)
                End If
            End If
            If (x_pdc.BranchListId.HasValue) Then
                If (x_pdc.BranchListId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, x_pdc.BranchListId)
                End If
            End If
            If (x_pdc.Remarks IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_pdc.Remarks)
            End If
            If (x_pdc.InstrumentTypeId.HasValue) Then
                If (x_pdc.InstrumentTypeId.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_pdc.InstrumentTypeId)
                End If
            End If
            If (x_pdc.InstrumentNumber IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.String, x_pdc.InstrumentNumber)
            End If
            If (x_pdc.InstrumentDate.HasValue) Then
                ' DateTime.MinValue writes NULL for the date columns, matching what Insert stores
                ' for that value.
                If (x_pdc.InstrumentDate.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.DateTime, x_pdc.InstrumentDate)
                End If
            End If
            If (x_pdc.Amount.HasValue) Then
                ' Decimal.MinValue plays the same NULL role for Amount.
                If (x_pdc.Amount.Value = Decimal.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_pdc.Amount)
                End If
            End If
            If (x_pdc.EnteredBy.HasValue) Then
                If (x_pdc.EnteredBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_pdc.EnteredBy)
                End If
            End If
            If (x_pdc.PassedBy.HasValue) Then
                If (x_pdc.PassedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_pdc.PassedBy)
                End If
            End If
            If (x_pdc.CreatedBy.HasValue) Then
                If (x_pdc.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_pdc.CreatedBy)
                End If
            End If
            If (x_pdc.CreatedOn.HasValue) Then
                If (x_pdc.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_pdc.CreatedOn)
                End If
            End If
            If (x_pdc.LastModifiedBy.HasValue) Then
                If (x_pdc.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_pdc.LastModifiedBy)
                End If
            End If
            If (x_pdc.LastModifiedOn.HasValue) Then
                If (x_pdc.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_pdc.LastModifiedOn)
                End If
            End If
            If (x_pdc.ClearedOn.HasValue) Then
                If (x_pdc.ClearedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearedOn"), DbType.DateTime, x_pdc.ClearedOn)
                End If
            End If
            If (x_pdc.ClearedBy.HasValue) Then
                If (x_pdc.ClearedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ClearedBy"), DbType.Int32, x_pdc.ClearedBy)
                End If
            End If
            If (x_pdc.Status.HasValue) Then
                If (x_pdc.Status.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, x_pdc.Status)
                End If
            End If
                        
            ' Same condition as the WHERE choice above, so the PdcId parameter exists exactly when
            ' its placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PdcId"), DbType.Int32, x_pdc.PdcId)
            End If           
            
            ' Receives the number of rows ExecuteNonQuery reports as changed; with criteria this
            ' can be more than one.
            Dim drowDBEffect As Integer
            Try
                If transaction Is Nothing Then
                    drowDBEffect = db.ExecuteNonQuery(dbCommand)
                Else
                    drowDBEffect = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection this call opened is closed; one carrying the
                ' caller's transaction is left open.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return drowDBEffect
        End Function
        
        ''' <summary>
        ''' Deletes the row whose PdcId matches the object; no other property is read.
        ''' </summary>
        Public Shared Function Delete(ByVal x_pdc As x_pdc) As Integer
            Dim Result As Integer = Delete(x_pdc, Nothing, Nothing, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Key delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction) As Integer
            Dim Result As Integer = Delete(x_pdc, Nothing, transaction, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Key delete inside the caller's transaction, on a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_pdc As x_pdc, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim Result As Integer = Delete(x_pdc, Nothing, transaction, connectionStringName)
            Return Result
        End Function
        
        ''' <summary>
        ''' Deletes every row matching criteria, which is passed verbatim after WHERE. An empty
        ''' criteria falls back to the key path, which reads x_pdc.PdcId. This overload passes
        ''' Nothing for x_pdc, so an empty criteria here throws instead of deleting anything.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim Result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Criteria delete on a named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim Result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return Result
        End Function
        
        ''' <summary>
        ''' Criteria delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim Result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return Result
        End Function
        
        ''' <summary>
        ''' Shared by all Delete overloads, and only one of x_pdc and criteria is used. A non-empty
        ''' criteria wins, and x_pdc may then be Nothing. Otherwise x_pdc must be set, because its
        ''' PdcId is bound as the only parameter. Returns the affected row count.
        ''' </summary>
        Public Shared Function Delete(ByVal x_pdc As x_pdc, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
           
            Dim db As Database
            
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            
            Dim dbCommand As DbCommand
            Dim sqlQuery As New Text.StringBuilder
            
            sqlQuery.AppendFormat("delete from x_pdc")
            ' Every statement built here has a WHERE clause. The whole table is removed only if
            ' the criteria text itself matches every row.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where PdcId =  {0}", db.BuildParameterName("PdcId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PdcId"), DbType.Int32, x_pdc.PdcId)
            End If
            Dim drowDBEffect As Integer
            Try
                If transaction Is Nothing Then

                    drowDBEffect = db.ExecuteNonQuery(dbCommand)
                Else
                    drowDBEffect = db.ExecuteNonQuery(dbCommand, transaction)

                End If
            Catch ex As Exception

                Throw ex
            Finally
                ' Same ownership rule as in Insert and Update: close only a connection this call
                ' opened.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing Then

                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If
            End Try
            Return drowDBEffect
        End Function

        ''' <summary>
        ''' Reads rows as x_pdc objects. Criteria, when given, is appended verbatim after WHERE; an
        ''' empty one returns the whole table. BuildList finishes inside the Try before the Finally
        ''' closes the reader, so the returned list does not depend on an open reader.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_pdc)
            Dim sqlQuery As String = "select * from x_pdc"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If
            Dim db As Database
            
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                ' The overload taking a CommandType and the text builds and runs the command
                ' itself, outside any transaction.
                dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
                Return BuildList(dataReader)
            Catch ex As Exception
                
                Throw ex
            Finally
                ' The Nothing check covers a failure inside ExecuteReader itself, when no reader
                ' was ever assigned.
                If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' Returns every row, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_pdc)
            Dim x_pdcList As List(Of x_pdc) = Retrieve(String.Empty, String.Empty)
            Return x_pdcList
        End Function
        
        ''' <summary>
        ''' Filtered read on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_pdc)
            Dim x_pdcList As List(Of x_pdc) = Retrieve(criteria, String.Empty)
            Return x_pdcList
        End Function
        
        ''' <summary>
        ''' Formats the integer key into the criteria, so pdcid 42 becomes "PdcId = 42". Returns
        ''' Nothing when no row matches, and the first row if more than one comes back.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal pdcid As Int32, ByVal connectionStringName As String) As x_pdc
            Dim _lst As List(Of x_pdc) = Retrieve(String.Format("PdcId = {0}", pdcid), connectionStringName)
            If (_lst.Count = 0) Then
                Return Nothing
            End If
            Return _lst(0)

        End Function
        
        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal pdcid As Int32) As x_pdc
            
            Dim _x_pdc As x_pdc = RetrieveByKey(pdcid, String.Empty)
            Return _x_pdc
        End Function
        
        ''' <summary>
        ''' Maps each reader row to a new x_pdc by column name, so the reader must expose every
        ''' column named below. A NULL column leaves the property at whatever the constructor gave
        ''' it. Each CType expects the stored type to convert to the property type, such as an
        ''' integer column for the Int32 properties.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of x_pdc)
            
            Dim x_pdcList As New List(Of x_pdc)
            Dim x_pdc As x_pdc
            While dataReader.Read()
                x_pdc = New x_pdc()
                If Not IsDBNull(dataReader("PdcId")) Then x_pdc.PdcId = CType(dataReader("PdcId"), Int32)
                If Not IsDBNull(dataReader("ClearingTransactionId")) Then x_pdc.ClearingTransactionId = CType(dataReader("ClearingTransactionId"), Int32)
                If Not IsDBNull(dataReader("AccountId")) Then x_pdc.AccountId = CType(dataReader("AccountId"), Int32)
                If Not IsDBNull(dataReader("BankListId")) Then x_pdc.BankListId = CType(dataReader("BankListId"), Int32)
                If Not IsDBNull(dataReader("BranchListId")) Then x_pdc.BranchListId = CType(dataReader("BranchListId"), Int32)
                If Not IsDBNull(dataReader("Remarks")) Then x_pdc.Remarks = CType(dataReader("Remarks"), String)
                If Not IsDBNull(dataReader("InstrumentTypeId")) Then x_pdc.InstrumentTypeId = CType(dataReader("InstrumentTypeId"), Int32)
                If Not IsDBNull(dataReader("InstrumentNumber")) Then x_pdc.InstrumentNumber = CType(dataReader("InstrumentNumber"), String)
                If Not IsDBNull(dataReader("InstrumentDate")) Then x_pdc.InstrumentDate = CType(dataReader("InstrumentDate"), DateTime)
                If Not IsDBNull(dataReader("Amount")) Then x_pdc.Amount = CType(dataReader("Amount"), Decimal)
                If Not IsDBNull(dataReader("EnteredBy")) Then x_pdc.EnteredBy = CType(dataReader("EnteredBy"), Int32)
                If Not IsDBNull(dataReader("PassedBy")) Then x_pdc.PassedBy = CType(dataReader("PassedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedBy")) Then x_pdc.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then x_pdc.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_pdc.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_pdc.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                If Not IsDBNull(dataReader("ClearedOn")) Then x_pdc.ClearedOn = CType(dataReader("ClearedOn"), DateTime)
                If Not IsDBNull(dataReader("ClearedBy")) Then x_pdc.ClearedBy = CType(dataReader("ClearedBy"), Int32)
                If Not IsDBNull(dataReader("Status")) Then x_pdc.Status = CType(dataReader("Status"), Int32)
                
                ' Each row gets its own instance, created at the top of the loop; reusing one
                ' would make every list entry the same object.
                x_pdcList.Add(x_pdc)
            End While            
            Return x_pdcList
        End Function
        
        ''' <summary>
        ''' Copies a DataTable into objects by reflection. Every public property of x_pdc is looked
        ''' up as a column of the same name, so the table must contain a column for each property or
        ''' the row indexer throws. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_pdc)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If
            Dim lst As New List(Of x_pdc)
            Dim dr As DataRow
            Dim obj As New x_pdc()
            ' The property list is taken once, from an instance that only serves this purpose, and
            ' is reused for every row.
            Dim props() As PropertyInfo = obj.[GetType]().GetProperties()
            For i As Int32 = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' A fresh object for each row, so list entries are independent.
                obj = New x_pdc()
                For Each prp As PropertyInfo In props
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                    ' Other cell values are assigned as they are, so each column's type must be
                    ' assignable to its property's type.
                    If dr(prp.Name) Is DBNull.Value Then
                        prp.SetValue(obj, Nothing, Nothing)
                    Else
                        prp.SetValue(obj, dr(prp.Name), Nothing)
                    End If
                Next
                lst.Add(obj)
            Next
            obj = Nothing
            props = Nothing
            Return lst
        End Function
        
        ''' <summary>
        ''' Reverse of ToListOfObjects: one column per public property and one row per object. An
        ''' empty list returns Nothing, and the column set comes from the first item's runtime type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_pdcList As List(Of x_pdc)) As DataTable
            If (x_pdcList.Count = 0) Then
                Return Nothing
            End If
            Dim dr As DataRow
            Dim props() As PropertyInfo = x_pdcList(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            For i As Int32 = 0 To props.Length - 1
                Dim prp As PropertyInfo = props(i)
                ' Nullable properties get a column of the underlying type, because a DataColumn
                ' does not accept a Nullable type. The name is cut from the type's text:
                ' "System.Nullable`1[System.Int32]" keeps "[System.Int32]" from the first "[",
                ' loses the brackets, and becomes "System.Int32". Type.GetType then resolves that
                ' without throwing and ignores case.
                If (prp.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(prp.Name, Type.GetType(prp.PropertyType.ToString().Substring(prp.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prp.Name, prp.PropertyType))
                End If
            Next
            For i As Int32 = 0 To x_pdcList.Count - 1
                Dim x_pdc As x_pdc = x_pdcList(i)
                dr = dt.NewRow()
                For Each prp As PropertyInfo In props
                    ' Properties that are Nothing, including Nullable ones without a value, are
                    ' stored as DBNull.Value so the row holds a database null instead of an unset
                    ' cell.
                    If prp.GetValue(x_pdc, Nothing) Is Nothing Then
                        dr(prp.Name) = DBNull.Value
                    Else
                        dr(prp.Name) = prp.GetValue(x_pdc, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            props = Nothing
            Return dt
        End Function
        
    End Class
    
End Namespace
