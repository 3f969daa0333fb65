Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the p_LoanCharges table, run through the Enterprise Library
''' Database object. Every public overload of Insert, Update and Delete forwards to one full
''' implementation that takes the entity, optional criteria, an optional transaction and an optional
''' connection string name. Retrieve returns entities built from a data reader. The two conversion
''' helpers map between entity lists and DataTables by reflection.
''' </summary>
Public Class p_LoanChargesDalc

#Region "Insert Functions"
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges)
        ' The local only receives the new identity that the full Insert writes through its ByRef
        ' argument, so a caller of this overload never sees the id.
        Dim count As Integer = 0
        ' Nothing for the transaction and an empty connection name make the full Insert run on its
        ' own connection against the configured default database.
        Insert(p_loancharges, Nothing, String.Empty, count)
    End Sub
    
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal connectionStringName As String)
        Dim count As Integer = 0
        Insert(p_loancharges, Nothing, connectionStringName, count)
    End Sub
    
    ''' <summary>
    ''' The ByRef overloads return the identity the database assigned to the new row, so a caller
    ''' can use the key without reading the row back.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByRef LoanChargesId As Integer)
        Insert(p_loancharges, Nothing, String.Empty, LoanChargesId)
    End Sub

    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal connectionStringName As String, ByRef LoanChargesId As Integer)
        Insert(p_loancharges, Nothing, connectionStringName, LoanChargesId)
    End Sub
    
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction, ByRef LoanChargesId As Integer)
        Insert(p_loancharges, transaction, String.Empty, LoanChargesId)
    End Sub

    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim count As Integer = 0
        Insert(p_loancharges, transaction, connectionStringName, count)
    End Sub
    
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction)
        Dim count As Integer = 0
        Insert(p_loancharges, transaction, String.Empty, count)
    End Sub
    
    ''' <summary>
    ''' Builds one parameterised insert batch for the eight data columns and runs it with
    ''' ExecuteScalar. LoanChargesId is not in the column list because the database generates it;
    ''' the trailing scope_identity select returns that value, which is written back through
    ''' LoanChargesId. With a transaction the command joins it; without one the command runs on its
    ''' own connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanChargesId As Integer)
        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so the overloads
        ' that omit the name all use the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New System.Text.StringBuilder
        Dim parameterValue As Object
        
        sqlCommand.Append("insert into p_LoanCharges(")
        sqlCommand.Append("[LoanTypeId], [ChargesTypeId], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix. The same call is repeated when
        ' each value is added, so the placeholder and the parameter always get identical names.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanTypeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ChargesTypeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending the select to the same command text keeps the insert and scope_identity in one
        ' batch and scope, so the returned id belongs to this insert.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        
        ' A property left as Nothing is sent as DBNull, so the column is stored as NULL and not as
        ' the type's default value.
        If p_loancharges.LoanTypeId IsNot Nothing Then
            parameterValue = p_loancharges.LoanTypeId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, parameterValue)
        
        If p_loancharges.ChargesTypeId IsNot Nothing Then
            parameterValue = p_loancharges.ChargesTypeId
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChargesTypeId"), DbType.Int32, parameterValue)
        
        If p_loancharges.Remarks IsNot Nothing Then
            parameterValue = p_loancharges.Remarks
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)
        
        If p_loancharges.Status IsNot Nothing Then
            parameterValue = p_loancharges.Status
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, parameterValue)
        
        If p_loancharges.CreatedBy IsNot Nothing Then
            parameterValue = p_loancharges.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        
        ' For the two date columns, DateTime.MinValue is also stored as NULL, as if it were
        ' Nothing. Only the dates get this treatment here; integer values are sent as given.
        If p_loancharges.CreatedOn IsNot Nothing AndAlso p_loancharges.CreatedOn.Value <> DateTime.MinValue Then
            parameterValue = p_loancharges.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
        
        If p_loancharges.LastModifiedBy IsNot Nothing Then
            parameterValue = p_loancharges.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        
        If p_loancharges.LastModifiedOn IsNot Nothing AndAlso p_loancharges.LastModifiedOn.Value <> DateTime.MinValue Then
            parameterValue = p_loancharges.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        
        Try
            ' The scalar returned by scope_identity is converted with CType to Integer before it
            ' is assigned to the ByRef id.
            If transaction Is Nothing Then
                LoanChargesId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
                LoanChargesId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. A caller's transaction
            ' keeps its connection open for further commands and for its commit or rollback.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Functions"
    ''' <summary>
    ''' Nothing criteria makes the full Update match the row by the entity's LoanChargesId.
    ''' </summary>
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges) As Integer
        Dim count As Integer
        count = Update(p_loancharges, Nothing, Nothing, String.Empty)
        Return count
    End Function
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction) As Integer
        Dim count As Integer
        count = Update(p_loancharges, Nothing, transaction, String.Empty)
        Return count
    End Function
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim count As Integer
        count = Update(p_loancharges, Nothing, transaction, connectionStringName)
        Return count
    End Function
    ''' <summary>
    ''' With criteria, the text is used as the whole where clause, and every matching row receives
    ''' the same assigned values.
    ''' </summary>
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal criteria As String) As Integer
        Dim count As Integer
        count = Update(p_loancharges, criteria, Nothing, String.Empty)
        Return count
    End Function
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim count As Integer
        count = Update(p_loancharges, criteria, Nothing, connectionStringName)
        Return count
    End Function
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim count As Integer
        count = Update(p_loancharges, criteria, transaction, String.Empty)
        Return count
    End Function
    ''' <summary>
    ''' Performs a partial update. Only properties that are not Nothing become SET assignments, so
    ''' Nothing means leave the column unchanged. For the integer and date columns, Int32.MinValue
    ''' or DateTime.MinValue means write NULL. The method returns the affected row count, or 0
    ''' without a database call when nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal p_loancharges As p_LoanCharges, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim commandBuilder As New System.Text.StringBuilder
        
        
        If p_loancharges.LoanTypeId IsNot Nothing Then
            ' A comma goes before every assignment except the first, which is found by testing
            ' whether the builder is still empty. For example, with only Remarks and Status set,
            ' the text becomes "Remarks = @Remarks, Status = @Status".
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
        End If
        
        If p_loancharges.ChargesTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("ChargesTypeId = {0}", db.BuildParameterName("ChargesTypeId"))
        End If
        
        If p_loancharges.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        
        If p_loancharges.Status IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
        End If
        
        If p_loancharges.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        
        If p_loancharges.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        
        If p_loancharges.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        
        If p_loancharges.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(commandBuilder.ToString) Then commandBuilder.Append(", ")
            commandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        
        
        ' An empty set list would produce invalid SQL, so the method returns 0 and never contacts
        ' the database. A caller cannot tell this 0 apart from an update that matched no rows.
        If commandBuilder.Length = 0 Then
            Return 0
        End If

        ' Without criteria the key parameter is the only filter. With criteria, the text is
        ' appended verbatim and no LoanChargesId parameter is added later, so the criteria must
        ' not refer to that parameter.
        If String.IsNullOrEmpty(criteria) Then
            commandBuilder.AppendFormat("  where  LoanChargesId = {0}", db.BuildParameterName("LoanChargesId"))
        Else
            commandBuilder.AppendFormat(" where {0}", criteria)
        End If
        
        ' The "update ... set" prefix is inserted only after the assignments are built, because
        ' the comma logic relied on the builder holding assignments alone.
        commandBuilder.Insert(0, "update p_LoanCharges set ")
        dbCommand = db.GetSqlStringCommand(commandBuilder.ToString)
        
        ' Parameters are added under exactly the same Nothing tests as the SET clauses, so every
        ' placeholder in the text has a matching value and no extra parameters are sent.
        If p_loancharges.LoanTypeId IsNot Nothing Then
            ' Int32.MinValue is the marker for NULL. For example, Status = Int32.MinValue yields
            ' "Status = @Status" bound to DBNull, which clears the column. Any other value is
            ' written as given.
            If p_loancharges.LoanTypeId = Int32.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_loancharges.LoanTypeId)
            End If
        End If
        If p_loancharges.ChargesTypeId IsNot Nothing Then
            If p_loancharges.ChargesTypeId = Int32.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("ChargesTypeId"), DbType.Int32, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ChargesTypeId"), DbType.Int32, p_loancharges.ChargesTypeId)
            End If
        End If
        ' Remarks has no sentinel, so any string that is not Nothing, including an empty one, is
        ' written exactly as given.
        If p_loancharges.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_loancharges.Remarks) 					
        End If
        If p_loancharges.Status IsNot Nothing Then
            If p_loancharges.Status = Int32.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_loancharges.Status)
            End If
        End If
        If p_loancharges.CreatedBy IsNot Nothing Then
            If p_loancharges.CreatedBy = Int32.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_loancharges.CreatedBy)
            End If
        End If
        If p_loancharges.CreatedOn IsNot Nothing Then
            ' Mirrors the integer rule: DateTime.MinValue is sent as DBNull, and any other date is
            ' sent as the value itself.
            If p_loancharges.CreatedOn = DateTime.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_loancharges.CreatedOn)
            End If
        End If
        If p_loancharges.LastModifiedBy IsNot Nothing Then
            If p_loancharges.LastModifiedBy = Int32.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_loancharges.LastModifiedBy)
            End If
        End If
        If p_loancharges.LastModifiedOn IsNot Nothing Then
            If p_loancharges.LastModifiedOn = DateTime.MinValue Then
                 db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value) 					
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_loancharges.LastModifiedOn)
            End If
        End If
        
        
        ' The key is read from the entity only when the default where clause was used, so it must
        ' hold the target row's id in that case.
        If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanChargesId"), DbType.Int32, p_loancharges.LoanChargesId)
            End If
        Dim count As Integer

        Try
            If transaction Is Nothing Then
                count = db.ExecuteNonQuery(dbCommand)
            Else
                count = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        ' Returns the ExecuteNonQuery result, which is the number of rows the update changed.
        Return count
    End Function
#End Region

#Region "Delete Functions"
    Public Shared Function Delete(ByVal p_loancharges As p_LoanCharges) As Integer
        Dim count As Integer
        count = Delete(p_loancharges, Nothing, Nothing, String.Empty)
        Return count
    End Function
    Public Shared Function Delete(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction) As Integer
        Dim count As Integer
        count = Delete(p_loancharges, Nothing, transaction, String.Empty)
        Return count
    End Function
    Public Shared Function Delete(ByVal p_loancharges As p_LoanCharges, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim count As Integer
        count = Delete(p_loancharges, Nothing, transaction, connectionStringName)
        Return count
    End Function
    ''' <summary>
    ''' The criteria-only overloads pass Nothing for the entity. That works because the full Delete
    ''' reads the entity only when the criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim count As Integer
        count = Delete(Nothing, criteria, Nothing, String.Empty)
        Return count
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim count As Integer
        count = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return count
    End Function
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim count As Integer
        count = Delete(Nothing, criteria, transaction, String.Empty)
        Return count
    End Function
    ''' <summary>
    ''' Deletes either the single row whose LoanChargesId matches the entity, or every row matching
    ''' criteria, and returns the affected row count. When the criteria is empty the entity must not
    ''' be Nothing, because its key is read to fill the parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal p_loancharges As p_LoanCharges, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New System.Text.StringBuilder
        sqlCommand.AppendFormat("delete from p_LoanCharges")
        
        If String.IsNullOrEmpty(criteria) Then
            ' The key goes in as a parameter, so the entity's id is never formatted into the SQL
            ' text.
            sqlCommand.AppendFormat(" where LoanChargesId =  {0}", db.BuildParameterName("LoanChargesId"))
        Else
            ' Empty criteria never reaches this branch. Criteria that matches every row therefore
            ' empties the whole table in one call.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
        
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanChargesId"), DbType.Int32, p_loancharges.LoanChargesId)
        End If
        
        Dim count As Integer
        Try
            If transaction Is Nothing Then
                count = db.ExecuteNonQuery(dbCommand)
            Else
                count = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed under the same rule as Insert and Update: a caller's
            ' transaction connection stays open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return count
    End Function
#End Region

#Region "Select Functions"
    ''' <summary>
    ''' Selects every column, adding a where clause only when criteria is non-empty, and maps the
    ''' rows with BuildList. Empty criteria returns the whole table, and no matching rows yields an
    ''' empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_LoanCharges)
        Dim db As Database
        Dim dbReader As DbDataReader
        Dim sql As String = "select * from p_LoanCharges"
        If Not String.IsNullOrEmpty(criteria) Then sql += " where " + criteria
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        dbReader = Nothing
        Try
            dbReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' Returning inside Try still runs the Finally after BuildList has read every row, so
            ' the reader is closed only once the list is complete.
            Return BuildList(dbReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on both the success and the exception path. The IsClosed test
            ' avoids closing it twice.
            If dbReader IsNot Nothing AndAlso Not dbReader.IsClosed Then dbReader.Close()
        End Try
    End Function
    
    ''' <summary>
    ''' Empty criteria and an empty connection name give every row from the configured default
    ''' database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of p_LoanCharges)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function
    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_LoanCharges)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function
    
    ''' <summary>
    ''' Formats the integer key straight into the criteria. For example, 42 gives "select * from
    ''' p_LoanCharges where LoanChargesId = 42". The method returns the first row found, or Nothing
    ''' when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loanchargesid As Integer, ByVal connectionStringName As String) As p_LoanCharges
        Dim p_loancharges As List(Of p_LoanCharges) = Retrieve(String.Format("LoanChargesId = {0}", loanchargesid), connectionStringName)
        If p_loancharges.Count = 0 Then
            Return Nothing
        Else
            Return p_loancharges(0)
        End If
    End Function
    
    Public Shared Function RetrieveByKey(ByVal loanchargesid As Integer) As p_LoanCharges
        Return RetrieveByKey(loanchargesid, String.Empty)
    End Function
#End Region

#Region "Build List Function"
    ''' <summary>
    ''' Creates one new entity per row until Read returns False. A column holding DBNull is skipped,
    ''' so that property keeps whatever the new entity starts with. Each of the nine column names
    ''' must be present in the result set, which the select * in Retrieve provides for this table.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_LoanCharges)
        Dim p_loancharges As New List(Of p_LoanCharges)
        Dim p_loanchargesentity As p_LoanCharges
        
        While dataReader.Read
            p_loanchargesentity = New p_LoanCharges
            ' Each value goes through CType to the property's underlying type, so the column must
            ' hold a value convertible to Integer, String or Date as written.
            If Not IsDBNull(dataReader("LoanChargesId")) Then p_loanchargesentity.LoanChargesId = CType(dataReader("LoanChargesId"), Integer)
            If Not IsDBNull(dataReader("LoanTypeId")) Then p_loanchargesentity.LoanTypeId = CType(dataReader("LoanTypeId"), Integer)
            If Not IsDBNull(dataReader("ChargesTypeId")) Then p_loanchargesentity.ChargesTypeId = CType(dataReader("ChargesTypeId"), Integer)
            If Not IsDBNull(dataReader("Remarks")) Then p_loanchargesentity.Remarks = CType(dataReader("Remarks"), String)
            If Not IsDBNull(dataReader("Status")) Then p_loanchargesentity.Status = CType(dataReader("Status"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then p_loanchargesentity.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then p_loanchargesentity.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then p_loanchargesentity.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then p_loanchargesentity.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            p_loancharges.Add(p_loanchargesentity)
        End While
        
        BuildList = p_loancharges 
    End Function
#End Region

#Region "DataTable to Model List"
    ''' <summary>
    ''' Copies each DataRow into a new entity by matching every public property of p_LoanCharges to
    ''' a column of the same name. Every property therefore needs a same-named column in the table,
    ''' and each non-null value is assigned as is, so its type must suit the property. An empty
    ''' table returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_LoanCharges)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim p_loancharges As New List(Of p_LoanCharges)
        Dim p_loanchargesentity As p_LoanCharges
        p_loanchargesentity = New p_LoanCharges
        Dim dr As DataRow
        ' The property array is read once from a throwaway instance and reused for every row,
        ' since all entities share one type.
        Dim properties() As Reflection.PropertyInfo = p_loanchargesentity.GetType().GetProperties()
        For index As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(index)
            p_loanchargesentity = New p_LoanCharges()
            
            For Each pis In properties
                ' DBNull is turned into Nothing, which leaves a Nullable property without a value
                ' and a String property as Nothing.
                If dr.Item(pis.Name) Is DBNull.Value Then
                    pis.SetValue(p_loanchargesentity, Nothing, Nothing)
                Else
                    pis.SetValue(p_loanchargesentity, dr.Item(pis.Name), Nothing)
                End If
            Next
            p_loancharges.Add(p_loanchargesentity)
        Next
        p_loanchargesentity = Nothing
        properties = Nothing
        Return p_loancharges
    End Function
#End Region

#Region "Model List to DataTable"
    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's runtime type,
    ''' then adds one row per entity. An empty list returns Nothing, and every item is read with the
    ''' first item's property array.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_loanchargesList As List(Of p_LoanCharges)) As DataTable
        If p_loanchargesList.Count = 0 Then
            Return Nothing
        End If
        Dim properties() As Reflection.PropertyInfo = p_loanchargesList.Item(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim index As Integer
        index = 0
        While index < properties.Length
            Dim pi As System.Reflection.PropertyInfo = properties(index)
            ' A DataColumn cannot take a Nullable type, so a generic property type is unwrapped by
            ' parsing its name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]", stripped of brackets to "System.Int32", then resolved by
            ' Type.GetType with throwOnError False and ignoreCase True.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String are used for the column as they are.
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            index = index + 1
        End While
        index = 0
        Dim dr As DataRow
        While index < p_loanchargesList.Count
            Dim p_loancharges As p_LoanCharges = p_loanchargesList(index)
            dr = dt.NewRow
            For Each pis In properties
                ' A Nullable with no value is read back as Nothing, and it is stored as DBNull so
                ' the column shows a database null. Other values are copied into the same-named
                ' column.
                If pis.GetValue(p_loancharges, Nothing) Is Nothing Then
                    dr(pis.Name) = DBNull.Value
                Else
                    dr(pis.Name) = pis.GetValue(p_loancharges, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            index = index + 1
        End While
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
#End Region
End Class
End Namespace
