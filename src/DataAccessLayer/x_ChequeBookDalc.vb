Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' -----------------------------------------------------------------------------
    ''' Project	 : MiveRia
    ''' Class	 : x_ChequeBookDalc
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is responsible for to database operations for x_ChequeBookDalc object.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
Public Class x_ChequeBookDalc
    
#Region "Insert method"
    
    ''' <summary>
    ''' Inserts with the default connection and no transaction. Nothing passed for the ByRef key
    ''' becomes a temporary 0, so the generated ChequeBookId is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook)
        Insert(x_chequebook, Nothing, String.Empty, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same as the single-argument Insert, but the Database is created from the named connection
    ''' string instead of ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal connectionStringName as String)
        Insert(x_chequebook, Nothing, connectionStringName, Nothing)
    End Sub

    
    ''' <summary>
    ''' Uses the default connection and no transaction, and writes the generated ChequeBookId back
    ''' through the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByRef ChequeBookId As Integer)
        Insert(x_chequebook,Nothing, String.Empty, ChequeBookId)
    End Sub
    
    ''' <summary>
    ''' Writes the new key back through ChequeBookId and uses the named connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal connectionStringName as String, ByRef ChequeBookId As Integer)
        Insert(x_chequebook,Nothing, connectionStringName, ChequeBookId)
    End Sub
    
    ''' <summary>
    ''' Runs the insert inside the caller's transaction and returns the generated key through
    ''' ChequeBookId. The connection stays open afterwards, because the Finally block only closes it
    ''' when no transaction is given.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal transaction as DbTransaction, ByRef ChequeBookId As Integer)
		Insert(x_chequebook,transaction, String.Empty, ChequeBookId)
    End Sub
    
    ''' <summary>
    ''' Runs inside the caller's transaction on the named connection; the new key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal transaction as DbTransaction, ByVal connectionStringName as String)
        Insert(x_chequebook, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection; the new key is discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal transaction as DbTransaction)
        Insert(x_chequebook, transaction, String.Empty, Nothing)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' 	<summary>
    ''' 	This method uses to insert x_ChequeBook into the database.
    ''' 	</summary>
    ''' 	<remarks>
    ''' 	</remarks>
    ''' 	<param name="x_chequebook">Its a x_ChequeBook object.</param>
    ''' 	<param name="connectionStringName">The connection string name from application's config section.</param>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub Insert(ByVal x_chequebook As x_ChequeBook, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChequeBookId As Integer)

        ' An empty or Nothing connectionStringName falls back to
        ' ConfigManager.ConnectionStringName. Update, Delete and Retrieve resolve their Database
        ' by the same rule, so all overloads without a name share one default connection.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The column list and the placeholder list must stay in the same order, one entry each.
        ' ChequeBookId is not listed because the database generates it.
        Dim sbSqlQuery As New StringBuilder
        sbSqlQuery.Append("insert into x_ChequeBook(")
        sbSqlQuery.Append("[AccountTypeId], [AccountId], [EmployeeId], [ChequeBookNumber], [NumberOfLeaves], [StartingNumber], [IssueDate], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Amount]")
        sbSqlQuery.Append(") values( ")
        sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountTypeId"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("ChequeBookNumber"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("NumberOfLeaves"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("StartingNumber"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("IssueDate"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Amount"))
        sbSqlQuery.Append(")")
		 ' The trailing scope_identity() select runs in the same batch, so the command's scalar
		 ' result is the identity value created by this insert rather than one created elsewhere.
		 sbSqlQuery.Append(" select scope_identity()")

        ' Each parameter below is added under the same BuildParameterName as its placeholder, so
        ' the provider can bind it. A nullable property without a value is sent as DBNull.Value,
        ' which writes NULL to that column.
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())
        ' One Object variable is reused for every column, and each If/Else assigns it before the
        ' matching AddInParameter call.
        Dim oParam As Object
        If x_chequebook.AccountTypeId.HasValue Then
            oParam = x_chequebook.AccountTypeId
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, oParam)
        If x_chequebook.AccountId.HasValue Then
            oParam = x_chequebook.AccountId
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, oParam)
        If x_chequebook.EmployeeId.HasValue Then
            oParam = x_chequebook.EmployeeId
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, oParam)
        If x_chequebook.ChequeBookNumber.HasValue Then
            oParam = x_chequebook.ChequeBookNumber
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookNumber"), DbType.Int32, oParam)
        If x_chequebook.NumberOfLeaves.HasValue Then
            oParam = x_chequebook.NumberOfLeaves
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfLeaves"), DbType.Int32, oParam)
        If x_chequebook.StartingNumber.HasValue Then
            oParam = x_chequebook.StartingNumber
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StartingNumber"), DbType.Int32, oParam)
        ' Date columns treat DateTime.MinValue the same as no value and store NULL. The Int32
        ' columns have no such check here, so an Int32.MinValue is inserted as that number; only
        ' Update treats it as NULL.
        If x_chequebook.IssueDate.HasValue AndAlso x_chequebook.IssueDate.Value <> DateTime.MinValue Then
            oParam = x_chequebook.IssueDate
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IssueDate"), DbType.DateTime, oParam)
        If x_chequebook.EnteredBy.HasValue Then
            oParam = x_chequebook.EnteredBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, oParam)
        If x_chequebook.PassedBy.HasValue Then
            oParam = x_chequebook.PassedBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, oParam)
        If x_chequebook.CreatedBy.HasValue Then
            oParam = x_chequebook.CreatedBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oParam)
        If x_chequebook.CreatedOn.HasValue AndAlso x_chequebook.CreatedOn.Value <> DateTime.MinValue Then
            oParam = x_chequebook.CreatedOn
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oParam)
        If x_chequebook.LastModifiedBy.HasValue Then
            oParam = x_chequebook.LastModifiedBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oParam)
        If x_chequebook.LastModifiedOn.HasValue AndAlso x_chequebook.LastModifiedOn.Value <> DateTime.MinValue Then
            oParam = x_chequebook.LastModifiedOn
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oParam)
        If x_chequebook.Amount.HasValue Then
            oParam = x_chequebook.Amount
        Else
            oParam = DBNull.Value
        End If
        ' Amount is sent as DbType.Decimal. Unlike the date fields, Decimal.MinValue is not turned
        ' into NULL on insert.
        db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, oParam)
        
        ' With no transaction the Database opens its own connection. Otherwise the command joins
        ' the caller's transaction and its connection.
        Try
            If transaction Is Nothing Then
                ' scope_identity() returns a numeric value, which CInt narrows to the Integer key.
                ' For example, a returned 42 becomes ChequeBookId = 42.
                ChequeBookId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ChequeBookId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method is not running inside a caller's
            ' transaction. A transaction's connection must stay open for the caller's later
            ' commands and its commit or rollback.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region 
    
#Region "Update methods"
    
    ''' <summary>
    ''' Updates the row whose ChequeBookId matches the entity's, on the default connection and
    ''' without a transaction. Returns the number of rows changed.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook) As Integer
        Return Update(x_chequebook, Nothing, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' Key-based update inside the caller's transaction. The returned row count is what
    ''' ExecuteNonQuery reports.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal transaction As DbTransaction) As Integer
        Return Update(x_chequebook, Nothing, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' Key-based update inside the caller's transaction on the named connection.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal transaction As DbTransaction, ByVal connectionStringName as String) As Integer
        Return Update(x_chequebook, Nothing, transaction, connectionStringName)
    End Function
    
    ''' <summary>
    ''' The criteria text is appended verbatim after "where", and the entity's ChequeBookId is then
    ''' ignored. Every row matching the criteria receives the same set values.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal criteria as String) As Integer
        Return Update(x_chequebook, criteria, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' Criteria-based update on the named connection, without a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal criteria as String, ByVal connectionStringName as String) As Integer
        Return Update(x_chequebook, criteria, Nothing, connectionStringName)
    End Function
    ''' <summary>
    ''' Criteria-based update inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal criteria as String, ByVal transaction as DbTransaction) As Integer
        Return Update(x_chequebook, criteria, transaction, String.Empty)
    End Function
    ''' -----------------------------------------------------------------------------
    ''' 	<summary>
    ''' 	This method uses to update x_ChequeBook record into the database.
    ''' 	</summary>
    ''' 	<remarks>
    ''' 	</remarks>
    ''' 	<param name="x_chequebook">Its a x_ChequeBook object.</param>
    ''' 	<param name="criteria">The criteria to be used for updating x_ChequeBook record.</param>
    ''' 	<param name="connectionStringName">The connection string name from application's config section.</param>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Update(ByVal x_chequebook As x_ChequeBook, ByVal criteria As String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) As Integer
        ' Same connection-name fallback as Insert: empty means ConfigManager.ConnectionStringName.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The SET clause lists only properties that have a value, so a property left as Nothing
        ' keeps its column unchanged. Insert, by contrast, writes NULL for it. A comma goes in
        ' front of a column only when the builder already holds text, which keeps the list free of
        ' a leading separator.
        Dim sbUpdateColPart As New StringBuilder
        If x_chequebook.AccountTypeId.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("AccountTypeId = {0}", db.BuildParameterName("AccountTypeId"))
        End If
        If x_chequebook.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_chequebook.EmployeeId.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        End If
        If x_chequebook.ChequeBookNumber.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("ChequeBookNumber = {0}", db.BuildParameterName("ChequeBookNumber"))
        End If
        If x_chequebook.NumberOfLeaves.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("NumberOfLeaves = {0}", db.BuildParameterName("NumberOfLeaves"))
        End If
        If x_chequebook.StartingNumber.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("StartingNumber = {0}", db.BuildParameterName("StartingNumber"))
        End If
        If x_chequebook.IssueDate.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("IssueDate = {0}", db.BuildParameterName("IssueDate"))
        End If
        If x_chequebook.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_chequebook.PassedBy.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If
        If x_chequebook.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_chequebook.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_chequebook.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_chequebook.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If x_chequebook.Amount.HasValue Then
            If Not String.IsNullOrEmpty(sbUpdateColPart.ToString()) Then
                sbUpdateColPart.Append(", ")
            End If
            sbUpdateColPart.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If

        ' If no property has a value there is nothing to set. The method returns 0 without running
        ' any command.
        If sbUpdateColPart.Length = 0 Then
            Return 0
        End If

        ' Empty criteria means update by key. For example, with only AccountId and Amount set, the
        ' SQL Server text becomes "update x_ChequeBook set AccountId = @AccountId, Amount =
        ' @Amount  where  ChequeBookId = @ChequeBookId".
        If String.IsNullOrEmpty(criteria) Then
            sbUpdateColPart.AppendFormat("  where  ChequeBookId = {0}", db.BuildParameterName("ChequeBookId"))
        Else
            sbUpdateColPart.AppendFormat(" where {0}", criteria)
        End If
        
        ' The "update ... set" prefix is inserted at position 0 after the SET and WHERE parts are
        ' built, so the column logic above never has to account for it.
        sbUpdateColPart.Insert(0, "update x_ChequeBook set ")
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbUpdateColPart.ToString())
        ' Parameters are added under exactly the same HasValue conditions as the SET columns
        ' above, so every placeholder gets one parameter. A value equal to the type's MinValue is
        ' sent as DBNull.Value, which lets a caller clear a column, since Nothing means leave it
        ' alone. For example, AccountId = Int32.MinValue yields "AccountId = @AccountId" bound to
        ' NULL.
        If x_chequebook.AccountTypeId.HasValue Then
            If (x_chequebook.AccountTypeId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeId"), DbType.Int32, x_chequebook.AccountTypeId)
            End If
        End If
        If x_chequebook.AccountId.HasValue Then
            If (x_chequebook.AccountId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_chequebook.AccountId)
            End If
        End If
        If x_chequebook.EmployeeId.HasValue Then
            If (x_chequebook.EmployeeId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, x_chequebook.EmployeeId)
            End If
        End If
        If x_chequebook.ChequeBookNumber.HasValue Then
            If (x_chequebook.ChequeBookNumber.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookNumber"), DbType.Int32, x_chequebook.ChequeBookNumber)
            End If
        End If
        If x_chequebook.NumberOfLeaves.HasValue Then
            If (x_chequebook.NumberOfLeaves.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfLeaves"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("NumberOfLeaves"), DbType.Int32, x_chequebook.NumberOfLeaves)
            End If
        End If
        If x_chequebook.StartingNumber.HasValue Then
            If (x_chequebook.StartingNumber.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StartingNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("StartingNumber"), DbType.Int32, x_chequebook.StartingNumber)
            End If
        End If
        ' For dates the clear-to-NULL marker is DateTime.MinValue, the same value Insert treats as
        ' no date.
        If x_chequebook.IssueDate.HasValue Then
            If (x_chequebook.IssueDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IssueDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("IssueDate"), DbType.DateTime, x_chequebook.IssueDate)
            End If
        End If
        If x_chequebook.EnteredBy.HasValue Then
            If (x_chequebook.EnteredBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_chequebook.EnteredBy)
            End If
        End If
        If x_chequebook.PassedBy.HasValue Then
            If (x_chequebook.PassedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_chequebook.PassedBy)
            End If
        End If
        If x_chequebook.CreatedBy.HasValue Then
            If (x_chequebook.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_chequebook.CreatedBy)
            End If
        End If
        If x_chequebook.CreatedOn.HasValue Then
            If (x_chequebook.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_chequebook.CreatedOn)
            End If
        End If
        If x_chequebook.LastModifiedBy.HasValue Then
            If (x_chequebook.LastModifiedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chequebook.LastModifiedBy)
            End If
        End If
        If x_chequebook.LastModifiedOn.HasValue Then
            If (x_chequebook.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chequebook.LastModifiedOn)
            End If
        End If
        ' For Amount the clear-to-NULL marker is Decimal.MinValue.
        If x_chequebook.Amount.HasValue Then
            If (x_chequebook.Amount.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, x_chequebook.Amount)
            End If
        End If
        
        ' The key parameter is added only when the WHERE clause uses the ChequeBookId placeholder.
        ' Criteria-based updates have no such placeholder, and the entity's key is not read.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookId"), DbType.Int32, x_chequebook.ChequeBookId)
        End If
       
        
        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the update touched. Zero means no row
                ' matched the key or the criteria.
                affectedRows = db.ExecuteNonQuery(dbCommand)
            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If
            Return affectedRows
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when it does not belong to a caller's
            ' transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
#End Region
    
#Region "Delete methods"
    
    ''' <summary>
    ''' Deletes the row matching the entity's ChequeBookId. x_chequebook must not be Nothing,
    ''' because its key is read to bind the parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal x_chequebook As x_ChequeBook) As Integer
        Return Delete(x_chequebook, Nothing, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' Key-based delete inside the caller's transaction; the connection is left open for the
    ''' caller.
    ''' </summary>
    Public Shared Function Delete(ByVal x_chequebook As x_ChequeBook, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_chequebook, Nothing, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' Key-based delete inside the caller's transaction on the named connection.
    ''' </summary>
    Public Shared Function Delete(ByVal x_chequebook As x_ChequeBook, ByVal transaction As DbTransaction, ByVal connectionStringName as String) As Integer
        Return Delete(x_chequebook, Nothing, transaction, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Criteria overloads pass Nothing as the entity. This works because the entity is only read
    ''' when criteria is empty. Every row matching the criteria is removed.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria as String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    
    ''' <summary>
    ''' Criteria-based delete on the named connection, without a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria as String, ByVal connectionStringName as String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction on the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria as String, ByVal transaction as DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    
    ''' -----------------------------------------------------------------------------
    ''' 	<summary>
    ''' 	This method uses to delete x_ChequeBook object in the database.
    ''' 	</summary>
    ''' 	<remarks>
    ''' 	</remarks>
    ''' 	<param name="x_chequebook">Its a x_ChequeBook object.</param>
    ''' 	<param name="transaction">Its a ADO.NET transaction object.</param>
    ''' 	<param name="connectionStringName">The connection string name from application's config section.</param>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Delete(ByVal x_chequebook As x_ChequeBook, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) As Integer
        ' Same connection-name fallback as the other operations.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sbSqlQuery As New StringBuilder
        ' AppendFormat with no placeholders behaves like Append here.
        sbSqlQuery.AppendFormat("delete from x_ChequeBook")

        ' With no criteria the row is chosen by the key parameter. Otherwise the text is used
        ' verbatim, for example criteria "AccountId = 5" gives "delete from x_ChequeBook where
        ' AccountId = 5".
        If string.IsNullOrEmpty(criteria) Then
            sbSqlQuery.AppendFormat(" where ChequeBookId =  {0}", db.BuildParameterName("ChequeBookId"))
        Else
            sbSqlQuery.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())
        
        ' The key parameter is bound only for the key-based form, matching the placeholder added
        ' just above.
        If string.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ChequeBookId"), DbType.Int32, x_chequebook.ChequeBookId)
        End If
        
        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)    
            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If
            ' Returns the number of rows deleted, which can be 0 when nothing matched.
            Return affectedRows
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction owns it.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve methods"
    
    ''' <summary>
    ''' Returns every row of x_ChequeBook, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_ChequeBook)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    
    ''' <summary>
    ''' Filters by the given criteria on the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria as String) As List(Of x_ChequeBook)
        Return Retrieve(criteria, String.Empty)
    End Function
    
    ''' <summary>
    ''' Selects all columns, so BuildList can find each column by name. The criteria, when not
    ''' empty, is appended verbatim as the WHERE clause.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria as String, ByVal connectionStringName as String) As List(Of x_ChequeBook)
    
        Dim sbSqlQuery As New StringBuilder
        sbSqlQuery.Append("select * from x_ChequeBook")
        

        If Not String.IsNullOrEmpty(criteria) Then
            sbSqlQuery.AppendFormat(" where {0}", criteria)
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dr As DbDataReader = Nothing
        Try
            ' BuildList reads the whole result set before returning. The list is therefore
            ' complete before the Finally block closes the reader.
            dr = db.ExecuteReader(CommandType.Text, sbSqlQuery.ToString())
            Return BuildList(dr)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed here on both success and failure. It is skipped only if
            ' ExecuteReader threw before a reader existed.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
        End Try

    End Function
    
    ''' <summary>
    ''' Looks up one cheque book by its key on the default connection.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal chequebookid as Integer) As x_ChequeBook
        Return RetrieveByKey(chequebookid, String.Empty)
    End Function
    
    Public Shared Function RetrieveByKey(ByVal chequebookid as Integer, ByVal connectionStringName as String) As x_ChequeBook
        Dim x_chequebookCol As List(Of x_ChequeBook)
        ' The integer key is formatted into a criteria string, for example 17 becomes
        ' "ChequeBookId = 17", and passed to Retrieve.
        x_chequebookCol = Retrieve(string.Format("ChequeBookId = {0}", chequebookid), connectionStringName)
        ' Returns Nothing when no row matches. If several rows match, only the first one read is
        ' returned.
        If x_chequebookCol.Count = 0 Then
            Return Nothing
        Else
            return x_chequebookCol(0)
        End If  
    End Function
#End Region 

#Region "BuildList methods"
    
    ''' <summary>
    ''' Maps each row of a forward-only reader to a new x_ChequeBook. Columns are looked up by name,
    ''' so the result set must contain every column named below, or the reader's indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of x_ChequeBook)
        Dim x_chequebookCol As New List(Of x_ChequeBook)
        Dim chequeBook As x_ChequeBook
        While dataReader.Read()

            ' A fresh object for each row keeps the list entries independent of one another.
            chequeBook = New x_ChequeBook()
            ' A DBNull column is skipped, so that property keeps whatever a newly constructed
            ' x_ChequeBook holds.
            If Not IsDBNull(dataReader("ChequeBookId")) Then
                chequeBook.ChequeBookId = CType(dataReader("ChequeBookId"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountTypeId")) Then
                chequeBook.AccountTypeId = CType(dataReader("AccountTypeId"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                chequeBook.AccountId = CType(dataReader("AccountId"), Integer)
            End If
            If Not IsDBNull(dataReader("EmployeeId")) Then
                chequeBook.EmployeeId = CType(dataReader("EmployeeId"), Integer)
            End If
            If Not IsDBNull(dataReader("ChequeBookNumber")) Then
                chequeBook.ChequeBookNumber = CType(dataReader("ChequeBookNumber"), Integer)
            End If
            If Not IsDBNull(dataReader("NumberOfLeaves")) Then
                chequeBook.NumberOfLeaves = CType(dataReader("NumberOfLeaves"), Integer)
            End If
            If Not IsDBNull(dataReader("StartingNumber")) Then
                chequeBook.StartingNumber = CType(dataReader("StartingNumber"), Integer)
            End If
            If Not IsDBNull(dataReader("IssueDate")) Then
                ' Date columns are cast straight to DateTime, so a database value equal to
                ' DateTime.MinValue comes back as that value, not as Nothing.
                chequeBook.IssueDate = CType(dataReader("IssueDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("EnteredBy")) Then
                chequeBook.EnteredBy = CType(dataReader("EnteredBy"), Integer)
            End If
            If Not IsDBNull(dataReader("PassedBy")) Then
                chequeBook.PassedBy = CType(dataReader("PassedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                chequeBook.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                chequeBook.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                chequeBook.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                chequeBook.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("Amount")) Then
                ' Amount is read as Decimal, matching the DbType.Decimal used when writing.
                chequeBook.Amount = CType(dataReader("Amount"), Decimal)
            End If
            
            x_chequebookCol.Add(chequeBook)
        End While
        ' An empty result gives an empty list, not Nothing. This differs from ToListOfObjects and
        ' ToDataTable, which return Nothing on empty input.
        Return x_chequebookCol
    End Function
#End Region

#Region "ToListOfObjects methods"
    
    ''' <summary>
    ''' Builds objects from a DataTable by reflection, matching each public property of x_ChequeBook
    ''' to a column of the same name. Every property needs such a column, or dr(p.Name) throws. Each
    ''' column value must also be assignable to its property's type. An empty table returns Nothing,
    ''' not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChequeBook)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim x_chequebookCol As New List(Of x_ChequeBook)
        Dim chequeBook As x_ChequeBook
        Dim dr As DataRow
        Dim pi() As Reflection.PropertyInfo
        ' The property array is read once from a throwaway instance and reused for every row.
        chequeBook = New x_ChequeBook()
        pi = chequeBook.GetType().GetProperties
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            chequeBook = New x_ChequeBook()

            For Each p As Reflection.PropertyInfo In pi
                ' DBNull is converted to Nothing so that nullable properties end up without a
                ' value rather than holding DBNull.
                If dr(p.Name) Is DBNull.Value Then
                    p.SetValue(chequeBook, Nothing, Nothing)
                Else
                    p.SetValue(chequeBook, dr(p.Name), Nothing)
                End If
            Next
            x_chequebookCol.Add(chequeBook)
        Next
        ' Only the local references are cleared. The returned list keeps its objects.
        chequeBook = Nothing
        pi = Nothing
        Return x_chequebookCol
    End Function
#End Region 

#Region "ToDataTable method"
    
    ''' <summary>
    ''' Converts a list into a DataTable with one column per public property, named after the
    ''' property. An empty list returns Nothing, because the column types come from the first
    ''' element.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_chequebookList As List(Of x_ChequeBook)) As DataTable
        If x_chequebookList.Count = 0 Then
            Return Nothing
        End If
        ' Properties are taken from the runtime type of the first element and reused for every
        ' element, so all elements are expected to share that type.
        Dim pi() As Reflection.PropertyInfo = x_chequebookList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        For i As Integer = 0 To pi.Length - 1
            Dim p As Reflection.PropertyInfo = pi(i)
            ' DataColumn does not accept Nullable types, so a generic property's column uses its
            ' type argument. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]", the brackets are stripped to "System.Int32", and Type.GetType
            ' resolves it case-insensitively without throwing.
            If p.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If
        Next
        For i As Integer = 0 To x_chequebookList.Count - 1
            Dim chequeBook As x_ChequeBook = x_chequebookList(i)
            Dim dr As DataRow = dt.NewRow()
            For j As Integer = 0 To pi.Length - 1
                Dim p As Reflection.PropertyInfo = pi(j)
                ' A property holding Nothing is stored as DBNull.Value, the marker DataTable uses
                ' for an empty cell. This mirrors the DBNull-to-Nothing step in ToListOfObjects.
                If p.GetValue(chequeBook, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(chequeBook, Nothing)
                End If
            Next
            ' Each row is added only after all of its columns have been filled.
            dt.Rows.Add(dr)
        Next
        ' Clearing the local array has no effect on the returned table.
        pi = Nothing
        Return dt
    End Function
#End Region 

End Class

End Namespace
