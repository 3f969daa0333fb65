' Reads and writes x_loanRepaymentTransaction records against the x_loanRepaymentTransaction table
' through shared methods built on the Enterprise Library Database object. Each family of Insert,
' Update and Delete overloads fills in defaults and calls one full method. That method picks the
' connection, builds parameterized SQL text, and runs it either alone or inside the caller's
' DbTransaction. Reads go through Retrieve, which adds optional raw criteria and hands the reader
' to BuildList; RetrieveByKey builds on Retrieve. No state is kept between calls, because every
' call creates its own Database, and ToListOfObjects and ToDataTable convert lists and DataTables
' by reflection without touching the database.
#Region "Imports"
Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
Public Class x_loanRepaymentTransactionDalc

    ''' <summary>
    ''' The short Insert overloads pass Nothing for the transaction, so the insert runs on its own
    ''' connection. They pass String.Empty for the connection name so the configured default is
    ''' used. Those without a ByRef parameter discard the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction)
        ' Assigning Nothing to an Integer gives 0; this local only receives the key from the full
        ' overload and is then dropped.
        Dim loanRepaymentTransactionID As Integer = Nothing
        Insert(x_loanrepaymenttransaction, Nothing, String.Empty, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal connectionStringName As String)
        Dim loanRepaymentTransactionID As Integer = Nothing
        Insert(x_loanrepaymenttransaction, Nothing, connectionStringName, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByRef loanRepaymentTransactionID As Integer)
        Insert(x_loanrepaymenttransaction, Nothing, String.Empty, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal connectionStringName As String, ByRef loanRepaymentTransactionID As Integer)
        Insert(x_loanrepaymenttransaction, Nothing, connectionStringName, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction, ByRef loanRepaymentTransactionID As Integer)
        Insert(x_loanrepaymenttransaction, transaction, String.Empty, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim loanRepaymentTransactionID As Integer = Nothing
        Insert(x_loanrepaymenttransaction, transaction, connectionStringName, loanRepaymentTransactionID)
    End Sub

    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction)
        Dim loanRepaymentTransactionID As Integer = Nothing
        Insert(x_loanrepaymenttransaction, transaction, String.Empty, loanRepaymentTransactionID)
    End Sub

    ''' <summary>
    ''' Inserts one row and writes the key produced by the database into loanRepaymentTransactionID.
    ''' When transaction is not Nothing, the command joins it and the caller still owns commit,
    ''' rollback and the connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef loanRepaymentTransactionID As Integer)
        Dim db As Database
        ' A null or empty name falls back to ConfigManager.ConnectionStringName; every full method
        ' in this class picks its database the same way.
        If String.IsNullOrEmpty(connectionStringName) _
        Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
        Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into x_loanRepaymentTransaction(")
        ' loanRepaymentTransactionID is not among the inserted columns, so the database assigns
        ' it, and the select that follows reads it back.
        sqlCommand.Append("[loanRepaymentID], [TransactionId], [LedgerId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("loanRepaymentID"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LedgerId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' scope_identity() is appended to the same batch, so ExecuteScalar returns the identity
        ' value created by this insert in this scope rather than a value created by another
        ' session.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Despite its name, this variable is a scratch holder reused for each parameter value in
        ' turn; it never carries the row key.
        Dim innerloanRepaymentTransactionID As Object
        ' A field with no value is sent as DBNull, so the column is set to NULL. Unlike Update,
        ' Insert sends an integer of Integer.MinValue as that number.
        If x_loanrepaymenttransaction.loanRepaymentID.HasValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.loanRepaymentID Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentID"), DbType.Int32, innerloanRepaymentTransactionID)
        If x_loanrepaymenttransaction.TransactionId.HasValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.TransactionId Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, innerloanRepaymentTransactionID)
        If x_loanrepaymenttransaction.LedgerId.HasValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.LedgerId Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, innerloanRepaymentTransactionID)
        If x_loanrepaymenttransaction.CreatedBy.HasValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.CreatedBy Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, innerloanRepaymentTransactionID)
        ' For the two date fields, DateTime.MinValue is also sent as NULL. For example, a
        ' CreatedOn of MinValue and a CreatedOn of Nothing both store NULL.
        If x_loanrepaymenttransaction.CreatedOn.HasValue AndAlso x_loanrepaymenttransaction.CreatedOn.Value <> DateTime.MinValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.CreatedOn Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, innerloanRepaymentTransactionID)
        If x_loanrepaymenttransaction.LastModifiedBy.HasValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.LastModifiedBy Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, innerloanRepaymentTransactionID)
        If x_loanrepaymenttransaction.LastModifiedOn.HasValue AndAlso x_loanrepaymenttransaction.LastModifiedOn.Value <> DateTime.MinValue Then innerloanRepaymentTransactionID = x_loanrepaymenttransaction.LastModifiedOn Else innerloanRepaymentTransactionID = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, innerloanRepaymentTransactionID)

        ' CInt turns the scalar from scope_identity() into the Integer key. An error is rethrown
        ' to the caller, and the ByRef key is then left as it was.
        Try
            If transaction Is Nothing _
            Then loanRepaymentTransactionID = CInt(db.ExecuteScalar(dbCommand)) _
            Else loanRepaymentTransactionID = CInt(db.ExecuteScalar(dbCommand, transaction))
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was given. A transaction's
            ' connection must stay open for the caller's later commands until it commits or rolls
            ' back.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each short Update overload passes Nothing for criteria and transaction, or String.Empty for
    ''' the connection name, where not supplied, so the default is a single-row update by key on the
    ''' default connection.
    ''' </summary>
    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction) As Integer
        Return Update(x_loanrepaymenttransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction) As Integer
        Return Update(x_loanrepaymenttransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_loanrepaymenttransaction, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal criteria As String) As Integer
        Return Update(x_loanrepaymenttransaction, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_loanrepaymenttransaction, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_loanrepaymenttransaction, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows changed as reported by ExecuteNonQuery. The record must not be
    ''' Nothing, because its fields are read to build both the SET list and the parameters.
    ''' </summary>
    Public Shared Function Update(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) _
        Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
        Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' Only fields with a value go into the SET list, so a field left as Nothing keeps its
        ' stored value. For example, with only LedgerId and CreatedBy set, the list is "LedgerId =
        ' p1, CreatedBy = p2", where p1 and p2 stand for the names made by BuildParameterName.
        If x_loanrepaymenttransaction.loanRepaymentID.HasValue Then
            ' A comma is added only once the builder already holds a clause, so the first
            ' assignment gets no leading separator.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("loanRepaymentID = {0}", db.BuildParameterName("loanRepaymentID"))
        End If
        If x_loanrepaymenttransaction.TransactionId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("TransactionId = {0}", db.BuildParameterName("TransactionId"))
        End If
        If x_loanrepaymenttransaction.LedgerId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LedgerId = {0}", db.BuildParameterName("LedgerId"))
        End If
        If x_loanrepaymenttransaction.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_loanrepaymenttransaction.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_loanrepaymenttransaction.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_loanrepaymenttransaction.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' The update keyword is prepended only later, so an empty builder at this point means no
        ' field was set.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With criteria empty, only the row whose loanRepaymentTransactionID equals the record's
        ' key is updated. With criteria given, the text is placed after where as literal SQL, the
        ' key is ignored, and every matching row gets the same values. If no field has a value,
        ' no statement is sent and 0 is returned.
        If String.IsNullOrEmpty(criteria) Then sqlCommand.AppendFormat("  where  loanRepaymentTransactionID = {0}", db.BuildParameterName("loanRepaymentTransactionID")) Else sqlCommand.AppendFormat(" where {0}", criteria)
        ' Inserting the prefix at position 0 after the SET list and WHERE clause are built lets
        ' the length check above see only the assignments.
        sqlCommand.Insert(0, "update x_loanRepaymentTransaction set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If x_loanrepaymenttransaction.loanRepaymentID.HasValue Then
            ' In Update, Integer.MinValue on a field that has a value means store NULL. A field of
            ' Nothing leaves the column out of the statement entirely, so Nothing and MinValue
            ' have different effects here.
            If x_loanrepaymenttransaction.loanRepaymentID.Value = Integer.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentID"), DbType.Int32, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentID"), DbType.Int32, x_loanrepaymenttransaction.loanRepaymentID)
        End If
        If x_loanrepaymenttransaction.TransactionId.HasValue Then
            If x_loanrepaymenttransaction.TransactionId.Value = Integer.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("TransactionId"), DbType.Int32, x_loanrepaymenttransaction.TransactionId)
        End If
        If x_loanrepaymenttransaction.LedgerId.HasValue Then
            If x_loanrepaymenttransaction.LedgerId.Value = Integer.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("LedgerId"), DbType.Int32, x_loanrepaymenttransaction.LedgerId)
        End If
        If x_loanrepaymenttransaction.CreatedBy.HasValue Then
            If x_loanrepaymenttransaction.CreatedBy.Value = Integer.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_loanrepaymenttransaction.CreatedBy)
        End If
        If x_loanrepaymenttransaction.CreatedOn.HasValue Then
            ' Date.MinValue plays the same role for the date columns, so the only way to clear
            ' CreatedOn or LastModifiedOn through Update is to set them to Date.MinValue.
            If x_loanrepaymenttransaction.CreatedOn.Value = Date.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_loanrepaymenttransaction.CreatedOn)
        End If
        If x_loanrepaymenttransaction.LastModifiedBy.HasValue Then
            If x_loanrepaymenttransaction.LastModifiedBy.Value = Integer.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_loanrepaymenttransaction.LastModifiedBy)
        End If
        If x_loanrepaymenttransaction.LastModifiedOn.HasValue Then
            If x_loanrepaymenttransaction.LastModifiedOn.Value = Date.MinValue Then db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value) Else db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_loanrepaymenttransaction.LastModifiedOn)
        End If
        ' The key parameter is added only when the key-based WHERE clause was written, so the
        ' parameter set always matches the placeholders in the text.
        If String.IsNullOrEmpty(criteria) Then db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentTransactionID"), DbType.Int32, x_loanrepaymenttransaction.loanRepaymentTransactionID)


        ' With no transaction, Enterprise Library runs the command on its own connection; with a
        ' transaction, it runs on that transaction's connection.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' The record-based Delete overloads pass Nothing as criteria, so the full method deletes by
    ''' the record's loanRepaymentTransactionID.
    ''' </summary>
    Public Shared Function Delete(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction) As Integer
        Return Delete(x_loanrepaymenttransaction, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_loanrepaymenttransaction, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_loanrepaymenttransaction, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-based Delete overloads pass Nothing for the record. Their criteria text must
    ''' not be empty, because an empty text makes the full method read the key from the Nothing
    ''' record.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows removed. With empty criteria, the record must not be Nothing;
    ''' with criteria, the record is never read.
    ''' </summary>
    Public Shared Function Delete(ByVal x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) _
        Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) _
        Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from x_loanRepaymentTransaction")

        ' With criteria, the text goes after where as written, so a criteria of "LedgerId = 7"
        ' removes every row with that ledger, and a criteria that matches everything removes the
        ' whole table.
        If String.IsNullOrEmpty(criteria) Then sqlCommand.AppendFormat(" where loanRepaymentTransactionID =  {0}", db.BuildParameterName("loanRepaymentTransactionID")) Else sqlCommand.AppendFormat(" where {0}", criteria)
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is bound only in the key case, in step with the placeholder written
        ' above.
        If String.IsNullOrEmpty(criteria) Then db.AddInParameter(dbCommand, db.BuildParameterName("loanRepaymentTransactionID"), DbType.Int32, x_loanrepaymenttransaction.loanRepaymentTransactionID)


        Try
            If transaction Is Nothing _
            Then Return db.ExecuteNonQuery(dbCommand) _
            Else Return db.ExecuteNonQuery(dbCommand, transaction)
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then dbCommand.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row when criteria is null or empty, and otherwise the rows matching the raw
    ''' criteria text. No match gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Dim sqlQuery As String = "select * from x_loanRepaymentTransaction"
        ' The criteria is appended to the text unchanged, so string values in it must carry their
        ' own SQL quoting.
        If Not String.IsNullOrEmpty(criteria) Then sqlQuery &= " where " & criteria
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName) Else db = DatabaseFactory.CreateDatabase(connectionStringName)
        Dim dataReader As DbDataReader = Nothing
        Try
            ' The CType is needed because ExecuteReader returns an IDataReader, while BuildList
            ' takes a DbDataReader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally on both success and error, and closing it lets
            ' Enterprise Library release the connection it opened for the reader.
            If (dataReader IsNot Nothing AndAlso Not dataReader.IsClosed) Then dataReader.Close()
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The key is formatted into a criteria string, so key 42 becomes "loanRepaymentTransactionID =
    ''' 42" and goes through Retrieve.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loanrepaymenttransactionid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_loanRepaymentTransaction
        Dim lst As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction) = Retrieve(String.Format("loanRepaymentTransactionID = {0}", loanrepaymenttransactionid), connectionStringName)
        ' No match returns Nothing; if more than one row matched, only the first would be
        ' returned.
        Return If(lst.Count = 0, Nothing, lst(0))
    End Function

    Public Shared Function RetrieveByKey(ByVal loanrepaymenttransactionid As Integer) As Pelravia.Bank.Model.x_loanRepaymentTransaction
        Return RetrieveByKey(loanrepaymenttransactionid, String.Empty)
    End Function

    ''' <summary>
    ''' Turns each reader row into a new record in reader order. The reader must expose all eight
    ''' column names read below, which select * provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Dim lst As New List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Dim x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction
        With dataReader
            While .Read
                x_loanrepaymenttransaction = New Pelravia.Bank.Model.x_loanRepaymentTransaction

                ' A NULL column is skipped, so that property keeps whatever value a new record
                ' starts with.
                If Not IsDBNull(dataReader("loanRepaymentTransactionID")) Then x_loanrepaymenttransaction.loanRepaymentTransactionID = CInt(dataReader("loanRepaymentTransactionID"))
                If Not IsDBNull(dataReader("loanRepaymentID")) Then x_loanrepaymenttransaction.loanRepaymentID = CInt(dataReader("loanRepaymentID"))
                If Not IsDBNull(dataReader("TransactionId")) Then x_loanrepaymenttransaction.TransactionId = CInt(dataReader("TransactionId"))
                If Not IsDBNull(dataReader("LedgerId")) Then x_loanrepaymenttransaction.LedgerId = CInt(dataReader("LedgerId"))
                If Not IsDBNull(dataReader("CreatedBy")) Then x_loanrepaymenttransaction.CreatedBy = CInt(dataReader("CreatedBy"))
                ' CDate converts the stored datetime into the Date that the record holds.
                If Not IsDBNull(dataReader("CreatedOn")) Then x_loanrepaymenttransaction.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then x_loanrepaymenttransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then x_loanrepaymenttransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))

                lst.Add(x_loanrepaymenttransaction)
            End While
        End With
        Return lst
    End Function

    ''' <summary>
    ''' Builds one record per DataRow by matching each public property of the model to a column of
    ''' the same name. An empty table returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim x_loanrepaymenttransactionList As New List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)
        Dim x_loanrepaymenttransaction As New Pelravia.Bank.Model.x_loanRepaymentTransaction
        ' The property array is read once from a throwaway instance and reused for every row.
        Dim properties As System.Reflection.PropertyInfo() = x_loanrepaymenttransaction.GetType().GetProperties()
        Dim i As Integer = 0
        Dim dr As DataRow
        While i < dt.Rows.Count
            dr = dt.Rows(i)
            x_loanrepaymenttransaction = New Pelravia.Bank.Model.x_loanRepaymentTransaction
            For Each pi As System.Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing on the property; any other cell is assigned as is, so
                ' each cell's type must fit its property.
                If dr(pi.Name) Is DBNull.Value _
                Then pi.SetValue(x_loanrepaymenttransaction, Nothing, Nothing) _
                Else pi.SetValue(x_loanrepaymenttransaction, dr(pi.Name), Nothing)
            Next
            x_loanrepaymenttransactionList.Add(x_loanrepaymenttransaction)
            i += 1
        End While
        x_loanrepaymenttransaction = Nothing
        properties = Nothing
        Return x_loanrepaymenttransactionList
    End Function

    ''' <summary>
    ''' Builds a table with one column per public property and one row per record. An empty list
    ''' returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_loanrepaymenttransactionList As List(Of Pelravia.Bank.Model.x_loanRepaymentTransaction)) As DataTable
        If (x_loanrepaymenttransactionList.Count = 0) Then
            Return Nothing
        End If

        ' The first element's type supplies the columns, so every record in the list is read with
        ' those same properties.
        Dim properties As System.Reflection.PropertyInfo() = x_loanrepaymenttransactionList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim i As Integer = 0
        While i < properties.Length
            Dim pi = properties(i)
            If pi.PropertyType.IsGenericType() Then
                ' A generic property type such as Nullable(Of Integer) prints as
                ' System.Nullable`1[System.Int32]. Cutting from the bracket and dropping the
                ' brackets leaves System.Int32, which Type.GetType resolves without throwing and
                ' ignoring case.
                dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i += 1
        End While
        Dim dr As DataRow
        Dim x_loanrepaymenttransaction As Pelravia.Bank.Model.x_loanRepaymentTransaction
        i = 0
        While i < x_loanrepaymenttransactionList.Count
            x_loanrepaymenttransaction = x_loanrepaymenttransactionList(i)
            dr = dt.NewRow
            For Each pi As System.Reflection.PropertyInfo In properties
                ' A property of Nothing is written as DBNull so that the column accepts it; any
                ' other value is stored as read.
                If pi.GetValue(x_loanrepaymenttransaction, Nothing) Is Nothing _
                Then dr(pi.Name) = DBNull.Value _
                Else dr(pi.Name) = pi.GetValue(x_loanrepaymenttransaction, Nothing)
            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
