Imports System.Text
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Static data-access methods for the b_GLConfiguration table. Each overload family passes its
''' arguments to one full method. That method picks a database from the connection string name, or
''' from ConfigManager.ConnectionStringName when the name is empty, then builds parameterized SQL,
''' runs it and closes the connection when no transaction was passed. Reads return b_GLConfiguration
''' objects filled column by column.
''' </summary>
Public Class b_GLConfigurationDalc

#Region "Insert Method"
''' <summary>
''' The overloads without a ByRef id declare a local variable to receive the new identity and then
''' discard it. Only callers that pass GLConfigurationId ByRef see the generated key.
''' </summary>
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration)
Dim GLConfigurationId As Integer
Insert(b_glconfiguration, Nothing, String.Empty, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal connectionStringName As String)
Dim GLConfigurationId As Integer
Insert(b_glconfiguration, Nothing, connectionStringName, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByRef GLConfigurationId As Integer)
Insert(b_glconfiguration, Nothing, String.Empty, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal connectionStringName As String, ByRef GLConfigurationId As Integer)
Insert(b_glconfiguration, Nothing, connectionStringName, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction, ByRef GLConfigurationId As Integer)
Insert(b_glconfiguration, transaction, String.Empty, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
Dim GLConfigurationId As Integer
Insert(b_glconfiguration, transaction, connectionStringName, GLConfigurationId)
End Sub
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction)
Dim GLConfigurationId As Integer
Insert(b_glconfiguration, transaction, String.Empty, GLConfigurationId)
End Sub
''' <summary>
''' Inserts all nine data columns and returns the new identity through GLConfigurationId. A nullable
''' field with no value is stored as NULL, so every column appears in the statement whether or not
''' it was set. The key column is not in the list, so the database assigns it.
''' </summary>
Public Shared Sub Insert(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GLConfigurationId As Integer)

        ' A Nothing or empty connectionStringName both select the configured default database. The
        ' same choice is made in Update, Delete and Retrieve.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim value As Object
        Dim sb As StringBuilder = New StringBuilder()
        ' The column list and the values list must stay in the same order. Each name given to
        ' BuildParameterName here must match the name used in the matching AddInParameter call
        ' below, or the command will have an unbound placeholder.
        sb.Append("insert into b_GLConfiguration(")
        sb.Append("[CashHeadId], [ProfitHeadId], [AdjustedCashHeadId], [OpeningCashHeadId], [LossHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sb.Append(") values( ")
        sb.AppendFormat("{0}", db.BuildParameterName("CashHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("ProfitHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AdjustedCashHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("OpeningCashHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LossHeadId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sb.Append(")")
        ' The insert and the select are sent as one batch, so ExecuteScalar returns the identity
        ' created by this insert in this scope. CInt then turns that decimal result into an
        ' Integer.
        sb.Append(" select scope_identity()")
        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        ' Each value is boxed into the shared variable value before AddInParameter. A missing
        ' value becomes DBNull.Value so the column is written as NULL, not skipped.
        If b_glconfiguration.CashHeadId.HasValue Then
            value = b_glconfiguration.CashHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CashHeadId"), DbType.Int32,value)

        If b_glconfiguration.ProfitHeadId.HasValue Then
            value = b_glconfiguration.ProfitHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ProfitHeadId"), DbType.Int32,value)

        If b_glconfiguration.AdjustedCashHeadId.HasValue Then
            value = b_glconfiguration.AdjustedCashHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AdjustedCashHeadId"), DbType.Int32,value)

        If b_glconfiguration.OpeningCashHeadId.HasValue Then
            value = b_glconfiguration.OpeningCashHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OpeningCashHeadId"), DbType.Int32,value)

        If b_glconfiguration.LossHeadId.HasValue Then
            value = b_glconfiguration.LossHeadId
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LossHeadId"), DbType.Int32,value)

        If b_glconfiguration.CreatedBy.HasValue Then
            value = b_glconfiguration.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32,value)

        ' DateTime.MinValue is treated the same as no value. For example, CreatedOn = #1/1/0001#
        ' goes in as NULL.
        If b_glconfiguration.CreatedOn.HasValue AndAlso b_glconfiguration.CreatedOn.Value <> DateTime.MinValue Then
            value = b_glconfiguration.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime,value)

        If b_glconfiguration.LastModifiedBy.HasValue Then
            value = b_glconfiguration.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32,value)

        If b_glconfiguration.LastModifiedOn.HasValue AndAlso b_glconfiguration.LastModifiedOn.Value <> DateTime.MinValue Then
            value = b_glconfiguration.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime,value)
        ' With a transaction the command runs on the transaction's connection, so the insert
        ' commits or rolls back with the caller's other work.
        Try
            If (transaction Is Nothing) Then
                GLConfigurationId = CInt(db.ExecuteScalar(dbCommand))
            Else
                GLConfigurationId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it, that is, when no
            ' transaction was passed. With a transaction, the caller owns the connection and must
            ' keep it open until commit or rollback.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Method"
''' <summary>
''' Overloads without criteria update the single row whose GLConfigurationId matches the object's
''' key. Overloads with criteria apply the same SET list to every row the criteria match.
''' </summary>
Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration) As Integer
	Return Update(b_glconfiguration, Nothing, Nothing, String.Empty)
End Function
	Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction) As Integer
		Return Update(b_glconfiguration, Nothing, transaction, String.Empty)
	End Function
	Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Update(b_glconfiguration, Nothing, transaction, connectionStringName)
	End Function
Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal criteria As String) As Integer
	Return Update(b_glconfiguration, criteria, Nothing, String.Empty)
End Function
	Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Update(b_glconfiguration, criteria, Nothing, connectionStringName)
	End Function
	Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(b_glconfiguration, criteria, transaction, String.Empty)
	End Function

    ''' <summary>
    ''' Updates only the fields that have a value, so a property left as Nothing keeps its current
    ''' database value. To write NULL, a caller sets an integer field to Integer.MinValue or a date
    ''' field to DateTime.MinValue. Returns the number of rows affected, or 0 without touching the
    ''' database when no field is set.
    ''' </summary>
    Public Shared Function Update(ByVal b_glconfiguration As b_GLConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sb As StringBuilder = New StringBuilder()

        ' A comma is added only when the SET list already has text, so the first column assigned
        ' gets no leading comma.
        If b_glconfiguration.CashHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CashHeadId = {0}", db.BuildParameterName("CashHeadId"))
        End If

        If b_glconfiguration.ProfitHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ProfitHeadId = {0}", db.BuildParameterName("ProfitHeadId"))
        End If

        If b_glconfiguration.AdjustedCashHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AdjustedCashHeadId = {0}", db.BuildParameterName("AdjustedCashHeadId"))
        End If

        If b_glconfiguration.OpeningCashHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OpeningCashHeadId = {0}", db.BuildParameterName("OpeningCashHeadId"))
        End If

        If b_glconfiguration.LossHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LossHeadId = {0}", db.BuildParameterName("LossHeadId"))
        End If

        If b_glconfiguration.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, CreatedOn is added to the SET list whenever it has a value. If that value
        ' is DateTime.MinValue, the parameter step below binds NULL to it.
        If b_glconfiguration.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If b_glconfiguration.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If b_glconfiguration.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no field set there is no SET list, so the method returns 0 before any SQL is built
        ' or run.
        If sb.Length = 0 Then
            Return 0
        End If

        ' The criteria text is pasted into the statement as given, and it adds no parameters of
        ' its own. For example, with ProfitHeadId set and criteria "CashHeadId = 5", the SQL
        ' Server provider gives "update b_GLConfiguration set ProfitHeadId = @ProfitHeadId where
        ' CashHeadId = 5".
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  GLConfigurationId = {0}", db.BuildParameterName("GLConfigurationId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is inserted at position 0 only after the SET list is built. This lets
        ' the length check and the comma checks above see only the assignments.
        sb.Insert(0, "update b_GLConfiguration set ")

        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)

        ' Parameters are added under exactly the same HasValue conditions used to build the SET
        ' list. Every placeholder therefore has one parameter, and no extra ones are added.
        ' Integer.MinValue is a sentinel: CashHeadId = Integer.MinValue yields "CashHeadId =
        ' @CashHeadId" bound to DBNull.
        If b_glconfiguration.CashHeadId.HasValue Then
            If b_glconfiguration.CashHeadId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CashHeadId"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CashHeadId"), DbType.Int32, b_glconfiguration.CashHeadId.Value)
            End If
        End If

        If b_glconfiguration.ProfitHeadId.HasValue Then
            If b_glconfiguration.ProfitHeadId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ProfitHeadId"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("ProfitHeadId"), DbType.Int32, b_glconfiguration.ProfitHeadId.Value)
            End If
        End If

        If b_glconfiguration.AdjustedCashHeadId.HasValue Then
            If b_glconfiguration.AdjustedCashHeadId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AdjustedCashHeadId"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("AdjustedCashHeadId"), DbType.Int32, b_glconfiguration.AdjustedCashHeadId.Value)
            End If
        End If

        If b_glconfiguration.OpeningCashHeadId.HasValue Then
            If b_glconfiguration.OpeningCashHeadId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("OpeningCashHeadId"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("OpeningCashHeadId"), DbType.Int32, b_glconfiguration.OpeningCashHeadId.Value)
            End If
        End If

        If b_glconfiguration.LossHeadId.HasValue Then
            If b_glconfiguration.LossHeadId.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LossHeadId"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LossHeadId"), DbType.Int32, b_glconfiguration.LossHeadId.Value)
            End If
        End If

        If b_glconfiguration.CreatedBy.HasValue Then
            If b_glconfiguration.CreatedBy.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_glconfiguration.CreatedBy.Value)
            End If
        End If

        ' DateTime.MinValue is the date sentinel for NULL. CDate of a DateTime is the same value,
        ' so the comparison is an ordinary date equality.
        If b_glconfiguration.CreatedOn.HasValue Then
            If b_glconfiguration.CreatedOn.Value = CDate(DateTime.MinValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_glconfiguration.CreatedOn.Value)
            End If
        End If

        If b_glconfiguration.LastModifiedBy.HasValue Then
            If b_glconfiguration.LastModifiedBy.Value = Integer.MinValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_glconfiguration.LastModifiedBy.Value)
            End If
        End If

        If b_glconfiguration.LastModifiedOn.HasValue Then
            If b_glconfiguration.LastModifiedOn.Value = CDate(DateTime.MinValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_glconfiguration.LastModifiedOn.Value)
            End If
        End If

        ' The key parameter is added only in the branch whose WHERE clause refers to it. When
        ' criteria are given, GLConfigurationId on the object is ignored.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GLConfigurationId"), DbType.Int32, b_glconfiguration.GLConfigurationId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        ' ExecuteNonQuery's row count is passed back as given, so 0 means no row matched the key
        ' or the criteria.
        Return returnValue
    End Function
#End Region

#Region "Delete Method"
''' <summary>
''' Overloads that take an object delete by that object's key. Criteria overloads pass Nothing for
''' the object and rely on the criteria alone.
''' </summary>
Public Shared Function Delete(ByVal b_glconfiguration As b_GLConfiguration) As Integer
	Return Delete(b_glconfiguration, Nothing, Nothing, String.Empty)
End Function
	Public Shared Function Delete(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction) As Integer
		Return Delete(b_glconfiguration, Nothing, transaction, String.Empty)
	End Function
	Public Shared Function Delete(ByVal b_glconfiguration As b_GLConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(b_glconfiguration, Nothing, transaction, connectionStringName)
	End Function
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
    ''' Deletes by key when criteria is empty and by the raw criteria text otherwise, returning the
    ''' affected row count. When criteria is empty the object must not be Nothing, because its
    ''' GLConfigurationId is read to bind the key. The criteria-only overloads therefore need
    ''' non-empty criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal b_glconfiguration As b_GLConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sb As New StringBuilder

        sb.AppendFormat("delete from b_GLConfiguration")
        If (String.IsNullOrEmpty(criteria)) Then
            sb.AppendFormat(" where GLConfigurationId =  {0}", db.BuildParameterName("GLConfigurationId"))
        Else
            ' As in Update, the criteria text becomes the WHERE clause as given. Criteria such as
            ' "CashHeadId is null" deletes every row that matches.
            sb.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = sb.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        ' This condition mirrors the one that built the WHERE clause, so the key parameter exists
        ' only when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GLConfigurationId"), DbType.Int32, b_glconfiguration.GLConfigurationId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The cleanup rule is the same as in Insert: close the connection only when no caller
            ' transaction is in use.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Retrieve Method"
''' <summary>
''' Selects every column of b_GLConfiguration, adding " where " plus the criteria when they are
''' given. The result is a list, and it is empty rather than Nothing when no row matches. This query
''' never takes a transaction, so it runs on its own connection.
''' </summary>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_GLConfiguration)
	Dim sqlQuery As String = "select * from b_GLConfiguration"
	If Not String.IsNullOrEmpty(criteria) Then
		sqlQuery += " where " + criteria
	End If
	Dim db As Database
	If String.IsNullOrEmpty(connectionStringName) Then
		db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	Else
		db = DatabaseFactory.CreateDatabase(connectionStringName)
	End If
	Dim dataReader As DbDataReader = Nothing
	Try
		dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
		' BuildList reads every row before the Return completes. The Finally block closes the
		' reader only after the list is fully built.
		Return BuildList(dataReader)
	Catch ex As Exception
		Throw ex
	Finally
		' The reader is closed only if ExecuteReader returned one and it is still open. If the
		' query fails, dataReader stays Nothing and nothing is closed.
		If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
			dataReader.Close()
		End If
	End Try
End Function

''' <summary>
''' Empty criteria and an empty connection name mean all rows from the default database.
''' </summary>
Public Shared Function Retrieve() As List(Of b_GLConfiguration)
	Return Retrieve(String.Empty, String.Empty)
End Function
Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_GLConfiguration)
	Return Retrieve(criteria, String.Empty)
End Function
Public Shared Function RetrieveByKey(ByVal glconfigurationid As Int32) As b_GLConfiguration
	Return RetrieveByKey(glconfigurationid, String.Empty)
End Function
''' <summary>
''' Builds criteria such as "GLConfigurationId = 7" from the integer key and reuses Retrieve. It
''' returns the first matching object, or Nothing when no row has that key.
''' </summary>
Public Shared Function RetrieveByKey(ByVal glconfigurationid As Int32, ByVal connectionStringName As String) As b_GLConfiguration
	Dim criteria As String = String.Format("GLConfigurationId = {0}", glconfigurationid, connectionStringName)
	Dim b_glconfigurationList As List(Of b_GLConfiguration) = Retrieve(criteria, connectionStringName)
	If b_glconfigurationList.Count = 0 Then
		Return Nothing
	End If
	Return b_glconfigurationList(0)
End Function
#End Region

#Region "Helper Methods"
    ''' <summary>
    ''' Turns each reader row into a new b_GLConfiguration until Read returns False. Columns are
    ''' looked up by name, so the query must return every column read here. A DBNull column leaves
    ''' that property as the new object's constructor set it, so nullable fields stay without a
    ''' value.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_GLConfiguration)
        Dim b_glconfigurationList As New List(Of b_GLConfiguration)()
        Dim glConfiguration As b_GLConfiguration
        While dataReader.Read()
            glConfiguration = New b_GLConfiguration()
            If Not IsDBNull(dataReader("GLConfigurationId")) Then
            glConfiguration.GLConfigurationId = CInt(dataReader("GLConfigurationId"))
            End If

            If Not IsDBNull(dataReader("CashHeadId")) Then
            glConfiguration.CashHeadId = CInt(dataReader("CashHeadId"))
            End If

            If Not IsDBNull(dataReader("ProfitHeadId")) Then
            glConfiguration.ProfitHeadId = CInt(dataReader("ProfitHeadId"))
            End If

            If Not IsDBNull(dataReader("AdjustedCashHeadId")) Then
            glConfiguration.AdjustedCashHeadId = CInt(dataReader("AdjustedCashHeadId"))
            End If

            If Not IsDBNull(dataReader("OpeningCashHeadId")) Then
            glConfiguration.OpeningCashHeadId = CInt(dataReader("OpeningCashHeadId"))
            End If

            If Not IsDBNull(dataReader("LossHeadId")) Then
            glConfiguration.LossHeadId = CInt(dataReader("LossHeadId"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
            glConfiguration.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
            ' CDate converts the provider's boxed date. Any date read back, including one equal to
            ' DateTime.MinValue, becomes a value, not Nothing.
            glConfiguration.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
            glConfiguration.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
            glConfiguration.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            b_glconfigurationList.Add(glConfiguration)
        End While
        Return b_glconfigurationList
    End Function
    ''' <summary>
    ''' Copies DataTable rows into objects through reflection. Every public property of
    ''' b_GLConfiguration must have a column of the same name, because row(name) is read for each
    ''' property. It returns Nothing, not an empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_GLConfiguration)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim b_glconfigurationList As List(Of b_GLConfiguration)
        b_glconfigurationList = New List(Of b_GLConfiguration)()
        Dim glConfiguration As b_GLConfiguration = New b_GLConfiguration()
        ' The property array is read once from a throwaway instance and reused for every row. Each
        ' row then gets its own new object.
        Dim properties As System.Reflection.PropertyInfo() = glConfiguration.[GetType]().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(i)
            glConfiguration = New b_GLConfiguration()
            For Each [property] As System.Reflection.PropertyInfo In properties
                If row([property].Name) Is DBNull.Value Then
                    [property].SetValue(glConfiguration, Nothing, Nothing)
                Else
                    ' The cell value is assigned without conversion, so each column's type must be
                    ' assignable to its property's type. DBNull cells become Nothing above, which
                    ' clears a nullable property.
                    [property].SetValue(glConfiguration, row([property].Name), Nothing)
                End If
            Next
            b_glconfigurationList.Add(glConfiguration)
        Next
        glConfiguration = Nothing
        properties = Nothing
        Return b_glconfigurationList
    End Function
    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per object. It returns
    ''' Nothing for an empty list. The property array comes from the first element's runtime type
    ''' and is applied to every element.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_glconfigurationList As List(Of b_GLConfiguration)) As DataTable
        If b_glconfigurationList.Count = 0 Then
            Return Nothing
        End If
        Dim properties As System.Reflection.PropertyInfo() = b_glconfigurationList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so the type argument is taken from the
            ' type's name. For example, "System.Nullable`1[System.Int32]" becomes "[System.Int32]"
            ' from the first "[" on, then "System.Int32" once the brackets are removed.
            ' Type.GetType then resolves it without throwing and ignoring case.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While
        Dim glConfiguration As b_GLConfiguration
        i = 0
        While i < b_glconfigurationList.Count
            glConfiguration = b_glconfigurationList(i)
            Dim row As DataRow = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' GetValue returns Nothing for a nullable property with no value, so that cell is
                ' stored as DBNull.Value. This keeps the table in step with the DBNull handling in
                ' ToListOfObjects.
                If [property].GetValue(glConfiguration, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(glConfiguration, Nothing)
                End If
            Next
            ' NewRow only creates a row with this table's schema. The row joins the table only
            ' when Rows.Add is called after all its cells are set.
            dt.Rows.Add(row)
            i += 1
        End While
        properties = Nothing
        Return dt
    End Function
#End Region

End Class
End Namespace
