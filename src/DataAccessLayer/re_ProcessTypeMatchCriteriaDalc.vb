Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

''' <summary>
''' Data access class for "re_ProcessTypeMatchCriteria" table.
''' </summary>
Namespace DataAccessLayer
''' <summary>
''' Static data-access methods for the re_ProcessTypeMatchCriteria table. Insert, Update and Delete
''' each come as thin overloads that forward to one full worker method. Retrieve and RetrieveByKey
''' read rows into model objects through BuildList. ToListOfObjects and ToDataTable convert between
''' lists and DataTables by property name using reflection.
''' </summary>
Public Class re_ProcessTypeMatchCriteriaDalc
#Region "Methods"
#Region "Insert Method"
    ''' <summary>
    ''' Uses the default connection and no transaction, and passes a literal 0 as the ByRef id, so
    ''' the new identity value is thrown away. Use an overload with a ByRef id parameter to receive
    ''' it.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria)
        Insert(re_processtypematchcriteria, Nothing, String.Empty,0)
    End Sub
    
    Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal connectionStringName As String)
        Insert(re_processtypematchcriteria, Nothing, connectionStringName,0)
    End Sub
    
    ''' <summary>
    ''' The new row's identity is written back into the caller's variable through the ByRef chain
    ''' down to the worker overload.
    ''' </summary>
    Public shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByRef ProcessTypeMatchCriteriaId As Integer)
        Insert(re_processtypematchcriteria, Nothing, String.Empty, ProcessTypeMatchCriteriaId)
    End Sub

    Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal connectionStringName As String, ByRef ProcessTypeMatchCriteriaId As Integer)
        Insert(re_processtypematchcriteria, Nothing, connectionStringName, ProcessTypeMatchCriteriaId)
    End Sub

    Public shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction, ByRef ProcessTypeMatchCriteriaId As Integer)
        Insert(re_processtypematchcriteria, transaction, String.Empty, ProcessTypeMatchCriteriaId)
    End Sub

     Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(re_processtypematchcriteria, transaction, connectionStringName,0)
    End Sub
    
    Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction)
        Insert(re_processtypematchcriteria, transaction, String.Empty,0)
    End Sub
     
    ''' <summary>
    ''' Every Insert overload ends here. The statement always lists all thirteen non-key columns,
    ''' and any unset field is sent as DBNull. With a transaction the insert joins it; without one,
    ''' the library opens and manages its own connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ProcessTypeMatchCriteriaId As Integer)
        Dim db As Database
        ' A Nothing or empty name falls back to the default connection string name from
        ' ConfigManager. The same fallback appears in Update, Delete and Retrieve.
        If ( String.IsNullOrEmpty(connectionStringName) ) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim oValue As Object
        ' Column names are fixed text, and values go only through parameters. The placeholder
        ' order below must match the column list in the previous Append.
        Dim sqlCommand As New StringBuilder()
         sqlCommand.Append("insert into re_ProcessTypeMatchCriteria(")
        sqlCommand.Append("[ProcessTypeId], [TransactionModeId], [TransactionTypeId], [InstrumentNumber], [InstrumentDate], [TransactionAmount], [Narration], [DisplayMsg], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, so the same names work in
			' the SQL text and in the later AddInParameter calls.
			sqlCommand.AppendFormat("{0}", db.BuildParameterName("ProcessTypeId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionModeId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionTypeId"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstrumentNumber"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InstrumentDate"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Narration"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DisplayMsg"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Runs in the same batch as the insert, so ExecuteScalar returns the identity value
        ' generated for this row rather than an affected-row count.
        sqlCommand.Append(" select scope_identity()")

        ' Parameters are added after the command is created; each is given the same built name as
        ' its placeholder.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each nullable field follows the same pattern: its value if set, otherwise DBNull, so the
        ' column receives SQL NULL. Unlike Update, Insert has no Integer.MinValue or
        ' default-DateTime sentinel here.
        If re_processtypematchcriteria.ProcessTypeId.HasValue Then
            oValue = re_processtypematchcriteria.ProcessTypeId
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("ProcessTypeId"), DbType.Int32, oValue)
        If re_processtypematchcriteria.TransactionModeId.HasValue Then
            oValue = re_processtypematchcriteria.TransactionModeId
        Else
          oValue = DBNull.Value
        End If 
		    ' This field and the five after it are bound as DbType.Boolean. BuildList reads the
		    ' same columns back with CBool, so they round-trip as true/false flags.
		    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionModeId"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.TransactionTypeId.HasValue Then
            oValue = re_processtypematchcriteria.TransactionTypeId
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionTypeId"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.InstrumentNumber.HasValue Then
            oValue = re_processtypematchcriteria.InstrumentNumber
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.InstrumentDate.HasValue Then
            oValue = re_processtypematchcriteria.InstrumentDate
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.TransactionAmount.HasValue Then
            oValue = re_processtypematchcriteria.TransactionAmount
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.Narration.HasValue Then
            oValue = re_processtypematchcriteria.Narration
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), DbType.Boolean, oValue)
        ' DisplayMsg is a reference-type String, so it is tested against Nothing instead of
        ' HasValue. An empty string is still sent as an empty value, not NULL.
        If Not re_processtypematchcriteria.DisplayMsg Is Nothing Then
            oValue = re_processtypematchcriteria.DisplayMsg
        Else
            oValue = DBNull.Value
        End If
		    db.AddInParameter(dbCommand, db.BuildParameterName("DisplayMsg"), DbType.String, oValue)
        If re_processtypematchcriteria.IsActive.HasValue Then
            oValue = re_processtypematchcriteria.IsActive
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, oValue)
        If re_processtypematchcriteria.CreatedBy.HasValue Then
            oValue = re_processtypematchcriteria.CreatedBy
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oValue)
        If re_processtypematchcriteria.CreatedOn.HasValue Then
            oValue = re_processtypematchcriteria.CreatedOn
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oValue)
        If re_processtypematchcriteria.LastModifiedBy.HasValue Then
            oValue = re_processtypematchcriteria.LastModifiedBy
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oValue)
        If re_processtypematchcriteria.LastModifiedOn.HasValue Then
            oValue = re_processtypematchcriteria.LastModifiedOn
        Else
          oValue = DBNull.Value
        End If 
		    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oValue)

        ' The Try only rethrows the exception. Its real job is the Finally block, which runs on
        ' both success and failure.
        Try
            If transaction Is Nothing Then
				' scope_identity() comes back as a numeric object, and CInt converts it. For
				' example, a returned 42 sets ProcessTypeMatchCriteriaId to 42.
				ProcessTypeMatchCriteriaId = CInt(db.ExecuteScalar(dbCommand))

            Else
				ProcessTypeMatchCriteriaId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch exception As Exception
            Throw exception
        
        Finally
            ' The connection is closed only when no transaction was given. A caller's transaction
            ' owns its connection, and closing it here would break later commands in that
            ' transaction.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        
        End Try
    
    End Sub
#End Region
#Region "Update Method"
    ''' <summary>
    ''' Passes a Nothing criteria, so the worker updates the single row whose key is
    ''' re_processtypematchcriteria.ProcessTypeMatchCriteriaId.
    ''' </summary>
    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria) As Integer

        Return Update(re_processtypematchcriteria, Nothing, Nothing, String.Empty)

    End Function
	
    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction) As Integer

        ' The Nothing here binds to the criteria String parameter, so this forwards to the
        ' (criteria, transaction) overload and still updates by primary key.
        Return Update(re_processtypematchcriteria, Nothing, transaction)

    End Function

    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(re_processtypematchcriteria, Nothing, transaction, connectionStringName)

    End Function
	
	  ''' <summary>
	  ''' A non-empty criteria replaces the key filter and is placed after "where" exactly as given.
	  ''' It can therefore match many rows, or every row.
	  ''' </summary>
	  Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal criteria As String) As Integer

        Return Update(re_processtypematchcriteria, criteria, Nothing, String.Empty)

    End Function
	
    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(re_processtypematchcriteria, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(re_processtypematchcriteria, criteria, transaction, String.Empty)

    End Function
	
    ''' <summary>
    ''' Every Update overload ends here. Only fields that have a value appear in the SET list, so
    ''' unset fields keep their stored values. The return value is the affected-row count, or 0 when
    ''' nothing was set.
    ''' </summary>
    Public Shared Function Update(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If ( String.IsNullOrEmpty(connectionStringName) ) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()


        ' The SET list is built into an empty buffer first. The "update ... set" prefix is
        ' inserted at position 0 only after the buffer is known to be non-empty.
        If re_processtypematchcriteria.ProcessTypeId.HasValue Then
            ' A comma goes in front of every assignment except the first. For example, with only
            ' ProcessTypeId and IsActive set, the result is "ProcessTypeId = @ProcessTypeId,
            ' IsActive = @IsActive" (with the provider's prefix).
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ProcessTypeId = {0}", db.BuildParameterName("ProcessTypeId"))
        End If
        
        If re_processtypematchcriteria.TransactionModeId.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("TransactionModeId = {0}", db.BuildParameterName("TransactionModeId"))
        End If
        
        If re_processtypematchcriteria.TransactionTypeId.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("TransactionTypeId = {0}", db.BuildParameterName("TransactionTypeId"))
        End If
        
        If re_processtypematchcriteria.InstrumentNumber.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("InstrumentNumber = {0}", db.BuildParameterName("InstrumentNumber"))
        End If
        
        If re_processtypematchcriteria.InstrumentDate.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("InstrumentDate = {0}", db.BuildParameterName("InstrumentDate"))
        End If
        
        If re_processtypematchcriteria.TransactionAmount.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
        End If
        
        If re_processtypematchcriteria.Narration.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("Narration = {0}", db.BuildParameterName("Narration"))
        End If
        
        If Not re_processtypematchcriteria.DisplayMsg Is Nothing Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("DisplayMsg = {0}", db.BuildParameterName("DisplayMsg"))
        End If
        
        If re_processtypematchcriteria.IsActive.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
        End If
        
        If re_processtypematchcriteria.CreatedBy.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        
        If re_processtypematchcriteria.CreatedOn.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        
        If re_processtypematchcriteria.LastModifiedBy.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        
        If re_processtypematchcriteria.LastModifiedOn.HasValue Then
            If sqlCommand.ToString <> String.Empty Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        
        ' No field had a value, so there is nothing to SET. The method returns 0 without opening a
        ' connection or running any SQL.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the key parameter placeholder is appended here; its value is bound
        ' near the end of the method.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ProcessTypeMatchCriteriaId = {0}", db.BuildParameterName("ProcessTypeMatchCriteriaId"))
        Else
            ' The criteria text goes into the statement unchanged and gets no parameters of its
            ' own.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If 
        
        ' Inserting at index 0 turns "A = @A where ..." into "update re_ProcessTypeMatchCriteria
        ' set A = @A where ...".
        sqlCommand.Insert(0, "update re_ProcessTypeMatchCriteria set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        
        ' Parameters are added under the same HasValue tests as the SET list above. Changing one
        ' test without the other would leave a placeholder with no parameter, or a parameter with
        ' no placeholder.
        If re_processtypematchcriteria.ProcessTypeId.HasValue Then
            ' Integer.MinValue acts as a sentinel meaning "set to NULL", because a Nothing value
            ' would have dropped the column from the SET list. CreatedBy and LastModifiedBy follow
            ' the same rule.
            If re_processtypematchcriteria.ProcessTypeId.Value = Integer.MinValue then
                db.AddInParameter(dbCommand, db.BuildParameterName("ProcessTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ProcessTypeId"), DbType.Int32, re_processtypematchcriteria.ProcessTypeId)
            End If
        End If
        
        ' The Boolean fields have no NULL sentinel, so Update can only set them to True or False,
        ' never back to NULL.
        If re_processtypematchcriteria.TransactionModeId.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionModeId"), DbType.Boolean, re_processtypematchcriteria.TransactionModeId)
        End If
        
        If re_processtypematchcriteria.TransactionTypeId.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionTypeId"), DbType.Boolean, re_processtypematchcriteria.TransactionTypeId)
        End If
        
        If re_processtypematchcriteria.InstrumentNumber.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentNumber"), DbType.Boolean, re_processtypematchcriteria.InstrumentNumber)
        End If
        
        If re_processtypematchcriteria.InstrumentDate.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("InstrumentDate"), DbType.Boolean, re_processtypematchcriteria.InstrumentDate)
        End If
        
        If re_processtypematchcriteria.TransactionAmount.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Boolean, re_processtypematchcriteria.TransactionAmount)
        End If
        
        If re_processtypematchcriteria.Narration.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Narration"), DbType.Boolean, re_processtypematchcriteria.Narration)
        End If
        
        If Not re_processtypematchcriteria.DisplayMsg Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("DisplayMsg"), DbType.String, re_processtypematchcriteria.DisplayMsg)
        End If
        
        If re_processtypematchcriteria.IsActive.HasValue Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, re_processtypematchcriteria.IsActive)
        End If
        
        If re_processtypematchcriteria.CreatedBy.HasValue Then
            If re_processtypematchcriteria.CreatedBy.Value = Integer.MinValue then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, re_processtypematchcriteria.CreatedBy)
            End If
        End If
        
        If re_processtypematchcriteria.CreatedOn.HasValue Then
            ' New DateTime is the default DateTime value and acts as the NULL sentinel for the
            ' date columns. Any other date is stored as given.
            If re_processtypematchcriteria.CreatedOn.Value = new DateTime then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, re_processtypematchcriteria.CreatedOn)
            End If
        End If
        
        If re_processtypematchcriteria.LastModifiedBy.HasValue Then
            If re_processtypematchcriteria.LastModifiedBy.Value = Integer.MinValue then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, re_processtypematchcriteria.LastModifiedBy)
            End If
        End If
        
        If re_processtypematchcriteria.LastModifiedOn.HasValue Then
            If re_processtypematchcriteria.LastModifiedOn.Value = new DateTime then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, re_processtypematchcriteria.LastModifiedOn)
            End If
        End If
        
        ' The key parameter is bound only when the key filter was used, which matches the choice
        ' made when the where clause was built.
        If String.IsNullOrEmpty(criteria) Then
             db.AddInParameter(dbCommand, db.BuildParameterName("ProcessTypeMatchCriteriaId"), DbType.Int32, re_processtypematchcriteria.ProcessTypeMatchCriteriaId)
        End If 

        Dim affectedRows as Integer
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the statement changed. When the row
                ' was found it is normally 1, and 0 when no row matched.
                affectedRows = db.ExecuteNonQuery(dbCommand)

            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch exception As Exception
            Throw exception
        
        Finally
            ' The same close-only-without-transaction rule as in Insert.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        
        End Try
        
        Return affectedRows
    End Function
#End Region
#Region "Delete Method"
    ''' <summary>
    ''' Delete(x, Nothing, Nothing) passes Nothing for both the transaction and the connection name.
    ''' The resulting call deletes by the object's ProcessTypeMatchCriteriaId.
    ''' </summary>
    Public Shared Function Delete(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria) As Integer

        Return Delete(re_processtypematchcriteria, Nothing, Nothing)

    End Function

    Public Shared Function Delete(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction) As Integer

        Return Delete(re_processtypematchcriteria, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(re_processtypematchcriteria, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' The string overloads pass a Nothing object, so their criteria must be non-empty. With an
    ''' empty criteria, the worker reads the key from a Nothing object.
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
    ''' Every Delete overload ends here. Either the object's key or the caller's criteria selects
    ''' the rows, and the return value is the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal re_processtypematchcriteria As re_ProcessTypeMatchCriteria, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If ( String.IsNullOrEmpty(connectionStringName) ) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from re_ProcessTypeMatchCriteria")
        
        ' A non-empty criteria is used as the whole filter, and the object is not read at all.
        ' Only the key filter dereferences re_processtypematchcriteria.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ProcessTypeMatchCriteriaId =  {0}", db.BuildParameterName("ProcessTypeMatchCriteriaId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If 
        
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        
        ' The key value is bound under the same condition that added its placeholder above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ProcessTypeMatchCriteriaId"), DbType.Int32, re_processtypematchcriteria.ProcessTypeMatchCriteriaId)
        End If 
        
        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                ' Runs on the library-managed connection when there is no transaction, otherwise
                ' inside the caller's transaction and its connection.
                affectedRows = db.ExecuteNonQuery(dbCommand)

            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If

         Catch exception As Exception
             Throw exception
             
         Finally
             ' The same connection-closing rule as Insert and Update: a caller-supplied
             ' transaction's connection is left open.
             If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                 dbCommand.Connection.Close()
             End If
             
         End Try
         
         Return affectedRows
    End Function
#End Region
#Region "Retrieve Method"
    ''' <summary>
    ''' Retrieves data from re_ProcessTypeMatchCriteria table.
    ''' </summary>
    ''' <param name="criteria">Pass the valid where clause, else input empty string to fetch all rows.</param>
    ''' <param name="connectionStringName">Name of the connection string, else input empty string to use the default one.</param>
    ''' <returns>List of re_ProcessTypeMatchCriteria objects.
    ''' </returns>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_ProcessTypeMatchCriteria)

        ' Reads every column, because BuildList looks up each column by name. A narrower column
        ' list would make those lookups fail.
        Dim sqlCommand As String = "select * from re_ProcessTypeMatchCriteria"

        ' An empty criteria leaves off the where clause, and all rows are returned.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The library opens the connection for the reader. Closing the reader in Finally is
            ' what releases it.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader) 

			' BuildList reads the reader to the end before Return completes, so the Finally close
			' happens only after the whole list is built.
			Return BuildList(dataReader)

        Catch exception As Exception
            Throw exception

        Finally
            ' The reader stays Nothing if ExecuteReader failed, so it is checked before Close to
            ' avoid hiding the original exception behind another one.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()

        End Try

    End Function
	
	Public Shared Function Retrieve() as List(Of re_ProcessTypeMatchCriteria)

        Return Retrieve(string.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) as List(Of re_ProcessTypeMatchCriteria)

        Return Retrieve(criteria, String.Empty)

    End Function

	''' <summary>
	''' Returns the first matching row, or Nothing when no row has that key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal processtypematchcriteriaid As Integer, ByVal connectionStringName As String) As re_ProcessTypeMatchCriteria

        ' The key is an Integer, so formatting it into the criteria can only yield text such as
        ' "ProcessTypeMatchCriteriaId = 7".
        Dim list As List(Of re_ProcessTypeMatchCriteria) = Retrieve(String.Format("ProcessTypeMatchCriteriaId = {0}", processtypematchcriteriaid), connectionStringName)
        
        ' An empty list means no row matched, and the caller gets Nothing rather than an
        ' exception.
        If list.Count = 0 Then
            Return Nothing

        Else
            Return list(0)
        End If
        
    End Function

    Public Shared Function RetrieveByKey(ByVal processtypematchcriteriaid As Integer) As re_ProcessTypeMatchCriteria

        Return RetrieveByKey(processtypematchcriteriaid, String.Empty)

    End Function

    ''' <summary>
    ''' Makes one new model object per row. The reader must be positioned before the first row, and
    ''' the caller closes it afterwards.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of re_ProcessTypeMatchCriteria)

        Dim re_processtypematchcriteriaList As New List(Of re_ProcessTypeMatchCriteria)

        ' Read advances one row at a time and returns False after the last row, so an empty result
        ' gives an empty list, not Nothing.
        While dataReader.Read()
            Dim processTypeMatchCriteria As New re_ProcessTypeMatchCriteria
			
            ' A NULL column leaves the property at the value a new object starts with. A non-NULL
            ' value is converted with CInt, CBool, CStr or CDate to fit the property's type.
            If Not IsDBNull(dataReader("ProcessTypeMatchCriteriaId")) then processTypeMatchCriteria.ProcessTypeMatchCriteriaId = CInt(dataReader("ProcessTypeMatchCriteriaId"))
            If Not IsDBNull(dataReader("ProcessTypeId")) then processTypeMatchCriteria.ProcessTypeId = CInt(dataReader("ProcessTypeId"))
            If Not IsDBNull(dataReader("TransactionModeId")) then processTypeMatchCriteria.TransactionModeId = CBool(dataReader("TransactionModeId"))
            If Not IsDBNull(dataReader("TransactionTypeId")) then processTypeMatchCriteria.TransactionTypeId = CBool(dataReader("TransactionTypeId"))
            If Not IsDBNull(dataReader("InstrumentNumber")) then processTypeMatchCriteria.InstrumentNumber = CBool(dataReader("InstrumentNumber"))
            If Not IsDBNull(dataReader("InstrumentDate")) then processTypeMatchCriteria.InstrumentDate = CBool(dataReader("InstrumentDate"))
            If Not IsDBNull(dataReader("TransactionAmount")) then processTypeMatchCriteria.TransactionAmount = CBool(dataReader("TransactionAmount"))
            If Not IsDBNull(dataReader("Narration")) then processTypeMatchCriteria.Narration = CBool(dataReader("Narration"))
            ' DisplayMsg is the only text column. Every other column here is read as an integer, a
            ' Boolean or a date.
            If Not IsDBNull(dataReader("DisplayMsg")) then processTypeMatchCriteria.DisplayMsg = CStr(dataReader("DisplayMsg"))
            If Not IsDBNull(dataReader("IsActive")) then processTypeMatchCriteria.IsActive = CBool(dataReader("IsActive"))
            If Not IsDBNull(dataReader("CreatedBy")) then processTypeMatchCriteria.CreatedBy = CInt(dataReader("CreatedBy"))
            If Not IsDBNull(dataReader("CreatedOn")) then processTypeMatchCriteria.CreatedOn = CDate(dataReader("CreatedOn"))
            If Not IsDBNull(dataReader("LastModifiedBy")) then processTypeMatchCriteria.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            If Not IsDBNull(dataReader("LastModifiedOn")) then processTypeMatchCriteria.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            re_processtypematchcriteriaList.Add(processTypeMatchCriteria)
        End While

        Return re_processtypematchcriteriaList

    End Function
#End Region
#Region "ToDataTable"
    ''' <summary>
    ''' Converts DataTable into list of re_ProcessTypeMatchCriteria.
    ''' </summary>
    ''' <param name="dt">The DataTable to be converted into list of re_ProcessTypeMatchCriteria.</param>
    ''' <returns>Returns list of re_ProcessTypeMatchCriteria objects with data from the DataTable.</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of re_ProcessTypeMatchCriteria)
        ' An empty table gives Nothing, not an empty list, so callers must check for Nothing
        ' before using the result.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim re_ProcessTypeMatchCriteriaList As New List(Of re_ProcessTypeMatchCriteria)
        'Convert all the rows to re_ProcessTypeMatchCriteria objects. 
        Dim processTypeMatchCriteria As New re_ProcessTypeMatchCriteria()
        ' The property list is fetched once and reused for every row. Each property name must also
        ' be a column name in dt.
        Dim Properties() As Reflection.PropertyInfo = processTypeMatchCriteria.GetType().GetProperties()
        For rowCount As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(rowCount)
            ' A new object is made for every row. Reusing one instance would fill the list with
            ' many references to the same object.
            processTypeMatchCriteria = New re_ProcessTypeMatchCriteria()
            For Each [property] As Reflection.PropertyInfo In Properties
                'This check is needed since we are looping through DataTable rows and assigning the data to the properties
                'If columns( i.e the properties of the re_ProcessTypeMatchCriteria object) does not match the DataTable columns, error will be thrown.
                If row([property].Name) Is DBNull.Value Then
                    ' A DBNull cell sets the property to Nothing, which for a nullable value
                    ' property means "no value".
                    [property].SetValue(processTypeMatchCriteria, Nothing, Nothing)
                Else
                    ' The raw cell value is passed to SetValue unconverted, so the column's data
                    ' type must be assignable to the property's type.
                    [property].SetValue(processTypeMatchCriteria, row([property].Name), Nothing)
                End If
            Next
            re_ProcessTypeMatchCriteriaList.Add(processTypeMatchCriteria)
        Next
        ' Clearing these locals has no effect on the returned list.
        processTypeMatchCriteria = Nothing
        Properties = Nothing
        Return re_ProcessTypeMatchCriteriaList
    End Function

    ''' <summary>
    ''' Converts re_ProcessTypeMatchCriteriaList into DataTable.
    ''' </summary>
    ''' <param name="re_ProcessTypeMatchCriteriaList">The list of re_ProcessTypeMatchCriteria to be converted into DataTable.</param>
    ''' <returns>Returns DataTable with data from re_ProcessTypeMatchCriteria objects.</returns>
    Public Shared Function ToDataTable(re_processtypematchcriteriaList As List(Of re_ProcessTypeMatchCriteria)) As DataTable
        ' An empty list gives Nothing instead of an empty table, so the method never has to read
        ' properties from a missing first element.
        If re_processtypematchcriteriaList.Count = 0 Then
            Return Nothing
        End If
        ' The columns come from the first element's runtime type, so every element is expected to
        ' expose the same properties.
        Dim Properties() As  Reflection.PropertyInfo = re_processtypematchcriteriaList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim count As Integer
        For count = 0 To Properties.Length - 1
            Dim [property] As Reflection.PropertyInfo = Properties(count)
            ' DataColumn does not accept Nullable(Of T) as a column type. Nullable properties
            ' therefore get a column of the underlying type T.
            If [property].PropertyType.IsGenericType Then
               ' The type name is taken from between the brackets. For example,
               ' "System.Nullable`1[System.Int32]" becomes "System.Int32", which is resolved with
               ' throwOnError False and ignoreCase True. If resolution fails, the column is
               ' created with a Nothing type.
               dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        Dim dr As DataRow = Nothing
        count = 0
        ' Rows are added in list order, one row per element, and each cell is filled from the
        ' property with the same name.
        Do While count < re_processtypematchcriteriaList.Count
            Dim processTypeMatchCriteria As re_ProcessTypeMatchCriteria = re_processtypematchcriteriaList(count)
            dr = dt.NewRow()
            For Each [property] As Reflection.PropertyInfo In Properties
                ' A property holding Nothing, such as an unset nullable field or a Nothing
                ' DisplayMsg, is stored as DBNull in the cell.
                If [property].GetValue(processTypeMatchCriteria, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                 Else
                    dr([property].Name) = [property].GetValue(processTypeMatchCriteria, Nothing)
                End If
            Next
            ' The counter goes up before the row is added. Each iteration still adds exactly the
            ' row built for element count.
            count += 1
            dt.Rows.Add(dr)
        Loop
        dr = Nothing
        Properties = Nothing
        Return dt
    End Function
#End Region
#End Region
End Class
End Namespace
