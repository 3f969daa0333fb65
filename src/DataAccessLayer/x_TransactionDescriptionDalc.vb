#Region " Using "

Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Each public method builds one SQL statement against the x_TransactionDescription table and runs
''' it either on its own or inside the caller's DbTransaction. The Database comes from the named
''' connection string, or from ConfigManager.ConnectionStringName when the name is null or empty.
''' Every short overload forwards to the one full overload of its group, filling missing arguments
''' with Nothing or String.Empty. Columns are matched by name on every path, so renaming a column
''' means changing the SQL text, the parameter names and BuildList together.
''' </summary>
Public Class x_TransactionDescriptionDalc
#Region "InsertMethod"
    Public Overloads Shared Sub Insert(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription)
        ' Forwards with no transaction and an empty connection string name, so the row is written
        ' on its own connection using the configured default connection string.
        Insert(x_transactiondescription, Nothing, String.Empty)
    End Sub
    Public Overloads Shared Sub Insert(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal connectionStringName As String)
        Insert(x_transactiondescription, Nothing, connectionStringName)
    End Sub
    Public Overloads Shared Sub Insert(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction)
        Insert(x_transactiondescription, transaction, String.Empty)
    End Sub
    ''' <summary>
    ''' Writes all nine columns in one statement, each bound as a parameter. The key is taken from
    ''' the model's TransactionDescriptionId rather than generated here, and any Nothing member is
    ''' stored as NULL.
    ''' </summary>
    Public Overloads Shared Sub Insert(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim db As Database = Nothing
        ' An empty or null name selects the default from ConfigManager. Any other value must name
        ' a configured connection string, or CreateDatabase fails before any SQL is built.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing

        Dim sqlCommand As New StringBuilder
        ' The column list order must match the order of the placeholders appended below, because
        ' VALUES pairs columns and values by position.
        sqlCommand.Append("insert into x_TransactionDescription(")
        sqlCommand.Append("[TransactionDescriptionId], [TransactionDescription], [DebitCredit], [IsSysEntry], [AccountTypeCode], [CreatedBy], [Createdon], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
        ' "TransactionDescriptionId" becomes "@TransactionDescriptionId". The same call is used
        ' when each parameter is added, which keeps placeholder and parameter names identical.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("TransactionDescriptionId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionDescription"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DebitCredit"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsSysEntry"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountTypeCode"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Createdon"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Reused for every column: it is set to the model value or to DBNull.Value just before
        ' that column's parameter is added.
        Dim parameterValue As Object

        ' A Nothing member becomes DBNull.Value, so the column is inserted as NULL.
        If x_transactiondescription.TransactionDescriptionId IsNot Nothing Then
            parameterValue = x_transactiondescription.TransactionDescriptionId
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, parameterValue)
        
        If x_transactiondescription.TransactionDescription IsNot Nothing Then
            parameterValue = x_transactiondescription.TransactionDescription
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescription"), DbType.String, parameterValue)
        
        If x_transactiondescription.DebitCredit IsNot Nothing Then
            parameterValue = x_transactiondescription.DebitCredit
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("DebitCredit"), DbType.Int32, parameterValue)
        
        If x_transactiondescription.IsSysEntry IsNot Nothing Then
            parameterValue = x_transactiondescription.IsSysEntry
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, parameterValue)
        
        If x_transactiondescription.AccountTypeCode IsNot Nothing Then
            parameterValue = x_transactiondescription.AccountTypeCode
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, parameterValue)
        
        If x_transactiondescription.CreatedBy IsNot Nothing Then
            parameterValue = x_transactiondescription.CreatedBy
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        
        ' DateTime.MinValue is treated like Nothing, so a Createdon holding DateTime.MinValue
        ' inserts NULL. The integer members have no such marker here, so Int32.MinValue is
        ' inserted as given.
        If x_transactiondescription.Createdon IsNot Nothing AndAlso x_transactiondescription.Createdon.Value <> DateTime.MinValue Then
            parameterValue = x_transactiondescription.Createdon
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Createdon"), DbType.DateTime, parameterValue)
        
        If x_transactiondescription.LastModifiedBy IsNot Nothing Then
            parameterValue = x_transactiondescription.LastModifiedBy
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        
        If x_transactiondescription.LastModifiedOn IsNot Nothing AndAlso x_transactiondescription.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = x_transactiondescription.LastModifiedOn
        Else
            parameterValue = DBNull.Value

        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

        ' ExecuteScalar's result is discarded; the call only runs the insert.
        Try
            ' With a transaction, the command runs on the transaction's connection, and commit or
            ' rollback stays with the caller.
            If transaction Is Nothing Then
                'Execute the SQL Statement.
                db.ExecuteScalar(dbCommand)
            Else
                'Execute the SQL Statement.
                db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            ' The failure reaches the caller after the Finally block below has closed any
            ' connection this method owns.
            Throw ex
        Finally
            ' Only a connection that this method opened outside a transaction is closed. Closing a
            ' transaction's connection would end the caller's transaction.
            If transaction Is Nothing Then
                'Close the associated open connection with database
                'connection will not close if it is a part of transaction
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try
    End Sub

#End Region

#Region "UpdateMethod"
    ''' <summary>
    ''' Overloads without criteria find the row by TransactionDescriptionId. Every overload returns
    ''' the number of rows changed.
    ''' </summary>
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, Nothing, Nothing, String.Empty)
        Return isUpdated
    End Function
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, Nothing, transaction, String.Empty)
        Return isUpdated
    End Function
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, Nothing, transaction, connectionStringName)
        Return isUpdated
    End Function
    ''' <summary>
    ''' With criteria, the text replaces the key match entirely and is inserted into the SQL
    ''' verbatim, so it must be a valid WHERE expression for this table.
    ''' </summary>
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal criteria As String) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, criteria, Nothing, String.Empty)
        Return isUpdated
    End Function
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, criteria, Nothing, connectionStringName)
        Return isUpdated
    End Function
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim isUpdated As Int32 = Update(x_transactiondescription, criteria, transaction, String.Empty)
        Return isUpdated
    End Function
    ''' <summary>
    ''' Builds a SET list from only the non-Nothing members, so Nothing here means "leave the column
    ''' unchanged", unlike Insert, where it means NULL. TransactionDescriptionId is never in the SET
    ''' list; it only locates the row when no criteria is given.
    ''' </summary>
    Public Overloads Shared Function Update(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        If x_transactiondescription.TransactionDescription IsNot Nothing Then
            ' A comma is added only when an earlier assignment already exists. For example, with
            ' only DebitCredit and CreatedBy set, the list is "DebitCredit = @DebitCredit,
            ' CreatedBy = @CreatedBy".
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("TransactionDescription = {0}", db.BuildParameterName("TransactionDescription"))
        End If

        If x_transactiondescription.DebitCredit IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DebitCredit = {0}", db.BuildParameterName("DebitCredit"))
        End If

        If x_transactiondescription.IsSysEntry IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsSysEntry = {0}", db.BuildParameterName("IsSysEntry"))
        End If

        If x_transactiondescription.AccountTypeCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AccountTypeCode = {0}", db.BuildParameterName("AccountTypeCode"))
        End If

        If x_transactiondescription.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Createdon joins the SET list whenever it has a value, including DateTime.MinValue, which
        ' is bound as NULL further down.
        If x_transactiondescription.Createdon IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Createdon = {0}", db.BuildParameterName("Createdon"))
        End If

        If x_transactiondescription.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If x_transactiondescription.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' When every updatable member is Nothing there is nothing to set, so 0 is returned without
        ' creating a command or contacting the database.
        If String.IsNullOrEmpty(sqlCommand.ToString()) Then
            Return 0
        End If
        ' The key match is used when criteria is empty, and its parameter is added near the end
        ' from the model's TransactionDescriptionId.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix goes on last because the SET list had to be built first to test whether it
        ' was empty. Traced result: "update x_TransactionDescription set DebitCredit =
        ' @DebitCredit  where  TransactionDescriptionId = @TransactionDescriptionId".
        sqlCommand.Insert(0, "update x_TransactionDescription set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameters added below follow exactly the same Nothing tests as the SET list above.
        ' Adding a parameter without its placeholder, or a placeholder without its parameter,
        ' would break the statement.
        If x_transactiondescription.TransactionDescription IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescription"), DbType.String, x_transactiondescription.TransactionDescription)
        End If

        ' Int32.MinValue is the marker for clearing an integer column: DebitCredit =
        ' Int32.MinValue writes NULL, while Nothing leaves the column untouched.
        If x_transactiondescription.DebitCredit IsNot Nothing Then
            If x_transactiondescription.DebitCredit.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitCredit"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("DebitCredit"), DbType.Int32, x_transactiondescription.DebitCredit)
            End If
        End If

        ' IsSysEntry has no clearing marker, so a Boolean value is always written as given.
        If x_transactiondescription.IsSysEntry IsNot Nothing Then
             db.AddInParameter(dbCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, x_transactiondescription.IsSysEntry)
        End If

        If x_transactiondescription.AccountTypeCode IsNot Nothing Then
            If x_transactiondescription.AccountTypeCode.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountTypeCode"), DbType.Int32, x_transactiondescription.AccountTypeCode)
            End If
        End If

        If x_transactiondescription.CreatedBy IsNot Nothing Then
            If x_transactiondescription.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_transactiondescription.CreatedBy)
            End If
        End If

        If x_transactiondescription.Createdon IsNot Nothing Then
            ' DateTime.MinValue clears the column to NULL, matching the Int32.MinValue rule for
            ' the integer members.
            If x_transactiondescription.Createdon.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Createdon"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Createdon"), DbType.DateTime, x_transactiondescription.Createdon)
            End If
        End If

        If x_transactiondescription.LastModifiedBy IsNot Nothing Then
            If x_transactiondescription.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_transactiondescription.LastModifiedBy)
            End If
        End If

        If x_transactiondescription.LastModifiedOn IsNot Nothing Then
            If x_transactiondescription.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_transactiondescription.LastModifiedOn)
            End If
        End If
        ' Added only on the key path, matching the WHERE clause chosen above. With criteria there
        ' is no key placeholder to fill.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_transactiondescription.TransactionDescriptionId)
        End If
        Try
            Dim rowsAffected As Int32
            ' ExecuteNonQuery returns the number of rows the UPDATE changed; 0 means no row met
            ' the WHERE clause.
            If transaction Is Nothing Then
                'Execute the SQL Statement.
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                'Execute the SQL Statement.
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
            Return rowsAffected
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection this method owns is closed; a transaction's
            ' connection stays open for the caller.
            If transaction Is Nothing Then
                'Close the associated open connection with database
                'connection will not close if it is a part of transaction
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try
    End Function

#End Region

#Region "DeleteMethod"
    ''' <summary>
    ''' Overloads that take a model delete the row whose TransactionDescriptionId matches. Overloads
    ''' that take criteria delete every row the criteria matches and pass Nothing as the model.
    ''' </summary>
    Public Overloads Shared Function Delete(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription) As Int32
        Dim rowsAffected As Int32 = Delete(x_transactiondescription, Nothing, Nothing, String.Empty)
        Return rowsAffected
    End Function
    Public Overloads Shared Function Delete(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffected As Int32 = Delete(x_transactiondescription, Nothing, transaction, String.Empty)
        Return rowsAffected
    End Function
    Public Overloads Shared Function Delete(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim rowsAffected As Int32 = Delete(x_transactiondescription, Nothing, transaction, connectionStringName)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Passes Nothing as the model, so criteria must be non-empty. An empty criteria takes the key
    ''' path, which reads TransactionDescriptionId from Nothing and throws NullReferenceException.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
        Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
        Return rowsAffected
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return rowsAffected
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
        Return rowsAffected
    End Function
    Public Overloads Shared Function Delete(x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from x_TransactionDescription")
        ' Empty criteria deletes by key. Otherwise the text is used verbatim, so criteria such as
        ' "AccountTypeCode = 3" removes every row with that code.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where TransactionDescriptionId =  {0}", db.BuildParameterName("TransactionDescriptionId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The key parameter is added only when the key placeholder was written above.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_transactiondescription.TransactionDescriptionId)
        End If

        Try
            Dim rowsAffected As Int32
            If transaction Is Nothing Then
                'Execute the SQL Statement.
                rowsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                'Execute the SQL Statement.
                rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
            ' The number of deleted rows, or 0 when nothing matched.
            Return rowsAffected
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as Insert and Update: the connection is closed only when no
            ' transaction was supplied.
            If transaction Is Nothing Then
                'Close the associated open connection with database
                'connection will not close if it is a part of transaction
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If

                End If

            End If

        End Try

    End Function

#End Region

#Region "RetriveMethods"
    ''' <summary>
    ''' Returns every matching row as a new model object, or an empty list when none match. Empty
    ''' criteria returns the whole table, and any other criteria is appended verbatim after "where".
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_TransactionDescription)
        Dim sql As String = "select * from x_TransactionDescription"
        If Not [String].IsNullOrEmpty(criteria) Then
            sql = sql + " where " + criteria
        End If
        Dim db As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' Runs as plain text with no bound parameters, so any values in criteria must be
            ' written as SQL literals.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' BuildList reads the reader to its end before the Finally block closes it, so the
            ' returned list is complete.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex

        Finally
            ' The reader is still Nothing if ExecuteReader itself failed, which is why it is
            ' checked before closing.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function
    Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_TransactionDescription)
        Dim x_transactiondescriptionList As List(Of Pelravia.Bank.Model.x_TransactionDescription) = Retrieve([String].Empty, String.Empty)
        Return x_transactiondescriptionList
    End Function
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_TransactionDescription)
        Dim x_transactiondescriptionList As List(Of Pelravia.Bank.Model.x_TransactionDescription) = Retrieve(criteria, String.Empty)
        Return x_transactiondescriptionList
    End Function
    
    ''' <summary>
    ''' Looks up by key through Retrieve: 42 becomes the criteria "TransactionDescriptionId = 42".
    ''' Because the argument is an Int32, the formatted text is always a plain number. Returns the
    ''' first row, or Nothing when no row matches.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal transactiondescriptionid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_TransactionDescription
        Dim x_transactiondescriptionList As List(Of Pelravia.Bank.Model.x_TransactionDescription) = Retrieve(String.Format("TransactionDescriptionId = {0}", transactiondescriptionid), connectionStringName)
        If x_transactiondescriptionList.Count = 0 Then
            Return Nothing
        End If

        Return x_transactiondescriptionList(0)
    End Function
    Public Overloads Shared Function RetrieveByKey(ByVal transactiondescriptionid As Int32) As Pelravia.Bank.Model.x_TransactionDescription
        Return RetrieveByKey(transactiondescriptionid, String.Empty)
    End Function
    ''' <summary>
    ''' Maps each reader row to a new model object. Every column is read by name, so the result set
    ''' must contain all nine columns, which select * provides, and the reader must be open and
    ''' unread.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_TransactionDescription)
        Dim x_transactiondescriptionList As New List(Of Pelravia.Bank.Model.x_TransactionDescription)
        While dataReader.Read()
            Dim x_transactiondescription As New Pelravia.Bank.Model.x_TransactionDescription()
            
            ' A NULL column leaves the member as the model's constructor set it. A non-NULL value
            ' goes through CInt, CStr, CBool or CDate, which throw if the stored value cannot be
            ' converted.
            If Not IsDBNull(dataReader("TransactionDescriptionId")) Then x_transactiondescription.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
            
            If Not IsDBNull(dataReader("TransactionDescription")) Then x_transactiondescription.TransactionDescription = CStr(dataReader("TransactionDescription"))
            
            If Not IsDBNull(dataReader("DebitCredit")) Then x_transactiondescription.DebitCredit = CInt(dataReader("DebitCredit"))
            
            If Not IsDBNull(dataReader("IsSysEntry")) Then x_transactiondescription.IsSysEntry = CBool(dataReader("IsSysEntry"))
            
            If Not IsDBNull(dataReader("AccountTypeCode")) Then x_transactiondescription.AccountTypeCode = CInt(dataReader("AccountTypeCode"))
            
            If Not IsDBNull(dataReader("CreatedBy")) Then x_transactiondescription.CreatedBy = CInt(dataReader("CreatedBy"))
            
            If Not IsDBNull(dataReader("Createdon")) Then x_transactiondescription.Createdon = CDate(dataReader("Createdon"))
            
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_transactiondescription.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_transactiondescription.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            
            x_transactiondescriptionList.Add(x_transactiondescription)
        End While
        Return x_transactiondescriptionList
    End Function
    ''' <summary>
    ''' Converts a DataTable into model objects by reflection. Every public property of the model
    ''' needs a column of the same name in dt, or indexing the row throws. Returns Nothing, not an
    ''' empty list, when dt has no rows.
    ''' </summary>
    Public Overloads shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_TransactionDescription)
        If (dt.Rows.Count=0) Then
            Return Nothing
         Else  
            Dim x_transactiondescriptionList As New List(Of Pelravia.Bank.Model.x_TransactionDescription)
            ' This instance is created only to read the property list; a fresh object is created
            ' for each row below.
            Dim x_transactiondescription As New Pelravia.Bank.Model.x_TransactionDescription()
            Dim propertyInfos As PropertyInfo() = x_transactiondescription.[GetType]().GetProperties()
            Dim dataRow As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                 dataRow = dt.Rows(i)
                 x_transactiondescription = New Pelravia.Bank.Model.x_TransactionDescription()
                 For Each aProp As PropertyInfo In propertyInfos
                 ' A NULL becomes Nothing. Any other value goes to SetValue without conversion, so
                 ' the column's type must be assignable to the property: an Int32 column fills an
                 ' Int32? property, but an Int64 column would throw.
                 If (dataRow(aProp.Name) Is DBNull.Value) Then
                    aProp.SetValue(x_transactiondescription, Nothing, Nothing)
                 Else
                     aProp.SetValue(x_transactiondescription, dataRow(aProp.Name), Nothing)
                 End If
                 Next
                 x_transactiondescriptionList.Add(x_transactiondescription)
            Next
            x_transactiondescription = Nothing
            propertyInfos = Nothing
            Return x_transactiondescriptionList
        End If
    End Function
    ''' <summary>
    ''' Does the reverse of ToListOfObjects: one column per public property of the first item's
    ''' runtime type, and one row per item. Returns Nothing for an empty list.
    ''' </summary>
    Public Overloads Shared Function ToDataTable(ByVal x_transactiondescriptionList As List(Of Pelravia.Bank.Model.x_TransactionDescription)) As DataTable
        If (x_transactiondescriptionList.Count=0) Then
            Return Nothing
        Else
            Dim propertyInfos As PropertyInfo() = x_transactiondescriptionList(0).[GetType]().GetProperties()
            Dim dataTable As New DataTable()
            For i As Integer = 0 To propertyInfos.Length - 1
                 Dim propertyInfo As PropertyInfo = propertyInfos(i)
                 ' DataColumn does not accept Nullable(Of T), so the inner type name is cut out of
                 ' the type's text: "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
                 ' from the "[" onward, then "System.Int32" once the brackets are removed.
                 ' Type.GetType resolves it without throwing and ignoring case.
                 If (propertyInfo.PropertyType.IsGenericType) Then
                     dataTable.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                 Else
                     dataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                 End If
             Next
            Dim x_transactiondescription As Pelravia.Bank.Model.x_TransactionDescription
            Dim dataRow As DataRow
            For i As Integer = 0 To x_transactiondescriptionList.Count - 1
                     x_transactiondescription = x_transactiondescriptionList(i)
                     dataRow = dataTable.NewRow()
                     For Each propertyInfo As PropertyInfo In propertyInfos
                         ' A Nothing value is stored as DBNull.Value, because a DataRow represents
                         ' a missing value as DBNull rather than Nothing.
                         If (propertyInfo.GetValue(x_transactiondescription, Nothing) Is Nothing) Then
                             dataRow(propertyInfo.Name) = DBNull.Value
                         Else
                             dataRow(propertyInfo.Name) = propertyInfo.GetValue(x_transactiondescription, Nothing)
                         End If
                     Next
                     dataTable.Rows.Add(dataRow)
            Next
            dataRow = Nothing
            propertyInfos = Nothing
            Return dataTable
       End If
    End Function
#End Region
End Class
End Namespace
