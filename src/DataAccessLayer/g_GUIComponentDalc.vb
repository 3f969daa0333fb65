Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' Maps rows of the g_GUIComponent table to g_GUIComponent objects and back, using Enterprise
	''' Library Database objects and parameterized SQL text for insert, update and delete, and raw
	''' criteria strings for filtered reads and deletes. Each public overload fills in defaults and
	''' forwards to one worker per operation, so the SQL building and execution logic sits in
	''' exactly four places. An empty connection string name always falls back to
	''' ConfigManager.ConnectionStringName. When a DbTransaction is passed, statements run on it and
	''' the connection is left open for the caller; without one, the worker closes the command's
	''' connection itself. Reads go through BuildList, and the DataTable helpers convert in both
	''' directions by matching public property names to column names.
	''' </summary>
	Public Class g_GUIComponentDalc	
        #Region "Insert"
        ''' <summary>
        ''' Inserting without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal connectionStringName As String)
            ' Passing Nothing for the ByRef id hands the worker a temporary Integer, so the new
            ' identity value is computed but discarded.
            Insert(g_guicomponent, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserting without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal connectionStringName As String, ByRef GUIComponentId As Integer)
            ' Forwarding the caller's ByRef variable lets the worker write the new identity
            ' straight back to it.
            Insert(g_guicomponent, Nothing, connectionStringName, GUIComponentId)
        End Sub

		''' <summary>
		''' The shortest form: default connection, no transaction, and the generated id is not
		''' returned.
		''' </summary>
		Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent)
            Insert(g_guicomponent, Nothing, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserting without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByRef GUIComponentId As Integer)
            Insert(g_guicomponent, Nothing, String.Empty, GUIComponentId)
        End Sub

        ''' <summary>
        ''' Inserting within transaction
        ''' Inserting withing transaction is most often used when needed via RemoteService or Businesslogic
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' Same as the connection-only form but enlisted in the caller's transaction; the new
            ' id is dropped.
            Insert(g_guicomponent, transaction, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' Inserting within transaction
        ''' Inserting withing transaction is most often used when needed via RemoteService or Businesslogic
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction)
            Insert(g_guicomponent, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Inserting within transaction
        ''' Inserting withing transaction is most often used when needed via RemoteService or Businesslogic
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction, ByRef GUIComponentId As Integer)
            ' The transaction form that also reports the new id, using the default connection
            ' string.
            Insert(g_guicomponent, transaction, String.Empty, GUIComponentId)
        End Sub

        ''' <summary>
        ''' Inserting within transaction
        ''' Inserting withing transaction is most often used when needed via RemoteService or Businesslogic
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        Public Shared Sub Insert(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GUIComponentId As Integer)
            Dim db As Database

            ' Null and empty names are both treated as "use the configured default", so callers
            ' may pass String.Empty or Nothing interchangeably.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim tmpObj As Object
            ' Create The Insert Command Text using StringBuilder
            Dim sb As New StringBuilder()
            sb.Append("insert into g_GUIComponent(")
            sb.Append("[MenuId], [ComponentName], [IsVisible], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ParentComponentName], [Param1]")
            sb.Append(") values( ")
            ' BuildParameterName applies the provider's parameter prefix, e.g. "MenuId" becomes
            ' "@MenuId" for a SQL Server database, so the text and the AddInParameter calls refer
            ' to the same names.
            sb.AppendFormat("{0}", db.BuildParameterName("MenuId"))
            sb.AppendFormat(", {0}", db.BuildParameterName("ComponentName"))
            sb.AppendFormat(", {0}", db.BuildParameterName("IsVisible"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sb.AppendFormat(", {0}", db.BuildParameterName("ParentComponentName"))
            sb.AppendFormat(", {0}", db.BuildParameterName("Param1"))

            sb.Append(")")
            ' Appending "select scope_identity()" to the same batch makes the statement return the
            ' identity generated by this insert, which ExecuteScalar then reads as the new key.
            sb.Append(" select scope_identity()")
            sqlCommand = sb.ToString()

            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' Every column is always sent; a property left as Nothing becomes an explicit DBNull
            ' so the insert stores NULL instead of failing for a missing parameter.
            If g_guicomponent.MenuId IsNot Nothing Then
                tmpObj = g_guicomponent.MenuId
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, tmpObj)

            If g_guicomponent.ComponentName IsNot Nothing Then
                tmpObj = g_guicomponent.ComponentName
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ComponentName"), DbType.String, tmpObj)

            If g_guicomponent.IsVisible IsNot Nothing Then
                tmpObj = g_guicomponent.IsVisible
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsVisible"), DbType.Boolean, tmpObj)

            If g_guicomponent.CreatedBy IsNot Nothing Then
                tmpObj = g_guicomponent.CreatedBy
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpObj)

            ' For the two date columns, DateTime.MinValue is also stored as NULL, so an unset date
            ' such as 0001-01-01 never reaches the database.
            If g_guicomponent.CreatedOn IsNot Nothing AndAlso g_guicomponent.CreatedOn.Value <> DateTime.MinValue Then
                tmpObj = g_guicomponent.CreatedOn
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpObj)

            If g_guicomponent.LastModifiedBy IsNot Nothing Then
                tmpObj = g_guicomponent.LastModifiedBy
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tmpObj)

            If g_guicomponent.LastModifiedOn IsNot Nothing AndAlso g_guicomponent.LastModifiedOn.Value <> DateTime.MinValue Then
                tmpObj = g_guicomponent.LastModifiedOn
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tmpObj)

            If g_guicomponent.ParentComponentName IsNot Nothing Then
                tmpObj = g_guicomponent.ParentComponentName
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ParentComponentName"), DbType.String, tmpObj)

            If g_guicomponent.Param1 IsNot Nothing Then
                tmpObj = g_guicomponent.Param1
            Else
                tmpObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, tmpObj)


            ' ExecuteScalar returns the first column of the first row, here the scope_identity
            ' value, and CInt converts it to the Integer id written to the ByRef argument.
            Try
                If transaction Is Nothing Then
                    GUIComponentId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    GUIComponentId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                ' The exception is rethrown unchanged to the caller after the Finally block runs.
                Throw ex
            Finally
                ' With a caller-supplied transaction the connection belongs to that transaction
                ' and must stay open for its later statements and its commit or rollback, so it is
                ' closed only in the non-transactional path.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub
        #End Region

        #Region "Update"

        ''' <summary>
        ''' Updating without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent) As Integer
            ' Nothing as criteria selects the primary-key path, so the object's GUIComponentId
            ' decides which row is updated.
            Return Update(g_guicomponent, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updating within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction) As Integer
            ' Key-based update inside the caller's transaction on the default connection.
            Return Update(g_guicomponent, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updating within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(g_guicomponent, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updating without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="criteria">String value</param> 
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal criteria As String) As Integer
            ' The criteria string replaces the key match entirely and is placed verbatim after
            ' "where".
            Return Update(g_guicomponent, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updating without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="criteria">String value</param> 
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(g_guicomponent, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updating within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="criteria">String value</param> 
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(g_guicomponent, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updating within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="criteria">String value</param> 
		''' <param name="transaction">DbTransaction</param>
		Public Shared Function Update(ByVal g_guicomponent As g_GUIComponent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Only properties that are not Nothing take part: Nothing means "leave this column
            ' unchanged", which lets callers update a subset of columns.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sb As New StringBuilder()

            ' Each clause checks whether the builder already holds text so that a comma goes only
            ' between assignments, never before the first one.
            If g_guicomponent.MenuId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("MenuId = {0}", db.BuildParameterName("MenuId"))
            End If
            If g_guicomponent.ComponentName IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("ComponentName = {0}", db.BuildParameterName("ComponentName"))
            End If
            If g_guicomponent.IsVisible IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("IsVisible = {0}", db.BuildParameterName("IsVisible"))
            End If
            If g_guicomponent.CreatedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a MinValue date is not skipped here; it still produces an assignment,
            ' and the parameter block later turns it into NULL.
            If g_guicomponent.CreatedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If g_guicomponent.LastModifiedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If g_guicomponent.LastModifiedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If g_guicomponent.ParentComponentName IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("ParentComponentName = {0}", db.BuildParameterName("ParentComponentName"))
            End If
            If g_guicomponent.Param1 IsNot Nothing Then
                If (Not String.IsNullOrEmpty(sb.ToString())) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("Param1 = {0}", db.BuildParameterName("Param1"))
            End If

            ' If every property is Nothing there is nothing to set, so the method returns 0 rows
            ' affected without opening a connection.
            If sb.Length = 0 Then
                Return 0
            End If

            ' Example with only ComponentName and IsVisible set and no criteria: the text becomes
            ' "update g_GUIComponent set ComponentName = @ComponentName, IsVisible = @IsVisible
            ' where  GUIComponentId = @GUIComponentId".
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat("  where  GUIComponentId = {0}", db.BuildParameterName("GUIComponentId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted last because the SET list was built first so
            ' that its emptiness could be tested.
            sb.Insert(0, "update g_GUIComponent set ")

            dbCommand = db.GetSqlStringCommand(sb.ToString())


            ' Parameters are added under the same conditions as the SET clauses so that every
            ' placeholder in the text has a matching parameter.
            If g_guicomponent.MenuId IsNot Nothing Then
                ' Decimal.MinValue works as a sentinel meaning "set this column to NULL", since
                ' Nothing already means "do not touch it".
                If g_guicomponent.MenuId = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MenuId"), DbType.Decimal, g_guicomponent.MenuId)
                End If
            End If
            ' String columns have no NULL sentinel here: a non-Nothing string, including an empty
            ' one, is written as is.
            If g_guicomponent.ComponentName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ComponentName"), DbType.String, g_guicomponent.ComponentName)
            End If
            If g_guicomponent.IsVisible IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsVisible"), DbType.Boolean, g_guicomponent.IsVisible)
            End If
            If g_guicomponent.CreatedBy IsNot Nothing Then
                ' Integer.MinValue plays the same "write NULL" role for the two user id columns,
                ' and DateTime.MinValue does so for the two date columns below.
                If g_guicomponent.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_guicomponent.CreatedBy)
                End If
            End If
            If g_guicomponent.CreatedOn IsNot Nothing Then
                If g_guicomponent.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_guicomponent.CreatedOn)
                End If
            End If
            If g_guicomponent.LastModifiedBy IsNot Nothing Then
                If g_guicomponent.LastModifiedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_guicomponent.LastModifiedBy)
                End If
            End If
            If g_guicomponent.LastModifiedOn IsNot Nothing Then
                If g_guicomponent.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_guicomponent.LastModifiedOn)
                End If
            End If
            If g_guicomponent.ParentComponentName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ParentComponentName"), DbType.String, g_guicomponent.ParentComponentName)
            End If
            If g_guicomponent.Param1 IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Param1"), DbType.String, g_guicomponent.Param1)
            End If
            ' The key parameter is added only in the key path, matching the WHERE text built
            ' above; with custom criteria no GUIComponentId parameter exists.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GUIComponentId"), DbType.Int32, g_guicomponent.GUIComponentId)
            End If
            Dim results As Integer

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows changed, which is the function's
                    ' result; with custom criteria this can be more than one.
                    results = db.ExecuteNonQuery(dbCommand)
                Else
                    results = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Connection cleanup follows the same ownership rule as Insert: closed only when
                ' no caller transaction holds it.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return results

        End Function
#End Region

        #Region "Delete"

        ''' <summary>
        ''' Deleting without transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal g_guicomponent As g_GUIComponent) As Integer
            ' Deletes the single row whose key matches the object's GUIComponentId.
            Return Delete(g_guicomponent, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deleting within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction) As Integer
            Return Delete(g_guicomponent, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deleting within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal g_guicomponent As g_GUIComponent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(g_guicomponent, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' Deleting without transaction
        ''' </summary>
        ''' <param name="criteria">String value</param> 
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The object is passed as Nothing, so the criteria must be non-empty; an empty one
            ' would send the worker to the key path, which reads g_guicomponent.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deleting without transaction
        ''' </summary>
        ''' <param name="criteria">String value</param> 
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deleting within transaction
        ''' </summary>
        ''' <param name="criteria">String value</param> 
        ''' <param name="transaction">DbTransaction</param>
        ''' <returns>int</returns>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete enlisted in the caller's transaction.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deleting within transaction
        ''' </summary>
        ''' <param name="g_guicomponent">Instance of g_GUIComponent class</param>
        ''' <param name="criteria">String value</param> 
		''' <param name="transaction">DbTransaction</param>
		Public Shared Function Delete(ByVal g_guicomponent As g_GUIComponent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sb As New StringBuilder()
            sb.AppendFormat("delete from g_GUIComponent")
            ' With no criteria the row is matched by primary key through a parameter; otherwise
            ' the criteria text follows "where" unchanged.
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where GUIComponentId =  {0}", db.BuildParameterName("GUIComponentId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sb.ToString())

            ' This condition must mirror the one above so that the @GUIComponentId placeholder
            ' only exists when its parameter is added.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("GUIComponentId"), DbType.Int32, g_guicomponent.GUIComponentId)
            End If

            Dim results As Integer
            Try
                If transaction Is Nothing Then
                    ' The result is the count of deleted rows, 0 when nothing matched.
                    results = db.ExecuteNonQuery(dbCommand)
                Else
                    results = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in the other workers, the connection is closed here only when this method
                ' opened it outside a caller transaction.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return results
        End Function

        #End Region

		#Region "Retrieve"

		''' <summary>
        ''' No connection and transaction
        ''' </summary>
        ''' <param name="criteria">String value</param>
		''' <returns>List of g_GUIComponent instance</returns>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_GUIComponent)
            Dim db As Database
            Dim sb As String
            Dim dataReader As DbDataReader

            ' Selecting all columns is what BuildList relies on, since it reads every mapped
            ' column by name.
            sb = String.Concat("select * from g_GUIComponent")
            ' Empty criteria returns the whole table; otherwise the text is appended after "where"
            ' exactly as given.
            If (Not String.IsNullOrEmpty(criteria)) Then
                sb = String.Concat(sb, " where ", criteria)
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing
            Try
                ' BuildList reads the reader to the end inside the Try, so the list is complete
                ' before the Finally block closes the reader.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sb), DbDataReader)
                Return BuildList(dataReader)
            Catch exception As Exception
                Throw exception
            Finally
                ' The reader is closed only if it was created and is still open, so a failure in
                ' ExecuteReader does not cause a second exception here.
                If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

		''' <summary>
        ''' Retrieve g_GUIComponent without criteria
        ''' </summary>
		''' <returns>List of g_GUIComponent instance</returns>
		Public Shared Function Retrieve() As List(Of g_GUIComponent)
            ' Both arguments empty: all rows from the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve g_GUIComponent with criteria
        ''' </summary>
		''' <param name="criteria">String value</param>
		''' <returns></returns>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_GUIComponent)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieve g_GUIComponent by PrimaryKey
        ''' </summary>
        ''' <param name="guicomponentid">Primary key value</param>
		''' <returns>g_GUIComponent instance</returns>
		Public Shared Function RetrieveByKey(ByVal guicomponentid As Integer, ByVal connectionStringName As String) As g_GUIComponent

            Dim g_guicomponentList As List(Of g_GUIComponent)
            ' The Integer key is formatted into a criteria string, e.g. key 42 gives "select *
            ' from g_GUIComponent where GUIComponentId = 42".
            g_guicomponentList = Retrieve(String.Format("GUIComponentId = {0}", guicomponentid), connectionStringName)

            ' A missing row gives Nothing rather than an exception, so callers must check the
            ' result before use.
            If g_guicomponentList.Count = 0 Then
                Return Nothing
            End If
            ' Only the first row is returned; for a primary key there is at most one.
            Return g_guicomponentList(0)
        End Function

		''' <summary>
		''' Retrieve g_GUIComponent by PrimaryKey
		''' </summary>
		''' <param name="guicomponentid">Primary key value</param>
		''' <returns>g_GUIComponent instance</returns>
		Public Shared Function RetrieveByKey(ByVal guicomponentid As Integer) As g_GUIComponent

            ' Key lookup against the default connection.
            Return RetrieveByKey(guicomponentid, String.Empty)
        End Function

        #End Region

        #Region "Build List"
		
		''' <summary>
        ''' Builds the list of g_GUIComponentdata
        ''' </summary>
        ''' <param name="dataReader">A data reader</param>
        ''' <returns>List of g_GUIComponent instances</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_GUIComponent)

            Dim g_guicomponentList As New List(Of g_GUIComponent)

            ' One new object is created per row, so list entries never share state.
            While dataReader.Read()
                Dim g_guicomponent As New g_GUIComponent()
                ' A DBNull column leaves the property at whatever the new object holds, instead of
                ' forcing a conversion that would fail on DBNull.
                If Not IsDBNull(dataReader("GUIComponentId")) Then
                    g_guicomponent.GUIComponentId = CInt(dataReader("GUIComponentId"))
                End If
                If Not IsDBNull(dataReader("MenuId")) Then
                    ' MenuId is read as Decimal, matching the DbType.Decimal used for it in Insert
                    ' and Update.
                    g_guicomponent.MenuId = CDec(dataReader("MenuId"))
                End If
                If Not IsDBNull(dataReader("ComponentName")) Then
                    g_guicomponent.ComponentName = CStr(dataReader("ComponentName"))
                End If
                If Not IsDBNull(dataReader("IsVisible")) Then
                    g_guicomponent.IsVisible = CBool(dataReader("IsVisible"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    g_guicomponent.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' CDate converts the provider's date value into the DateTime used by CreatedOn
                    ' and LastModifiedOn.
                    g_guicomponent.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    g_guicomponent.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    g_guicomponent.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("ParentComponentName")) Then
                    g_guicomponent.ParentComponentName = CStr(dataReader("ParentComponentName"))
                End If
                If Not IsDBNull(dataReader("Param1")) Then
                    g_guicomponent.Param1 = CStr(dataReader("Param1"))
                End If

                g_guicomponentList.Add(g_guicomponent)
            End While
			' Assigning to the function name sets the return value; the list is empty when the
			' reader had no rows.
			BuildList = g_guicomponentList
        End Function
        #End Region

        #Region "Other Functions"

        ''' <summary>
        ''' Convert DataTable to List of g_GUIComponent instance
        ''' </summary>
        ''' <param name="dt">Instance of DataTable</param>
        ''' <returns>List of g_GUIComponent</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_GUIComponent)

            ' An empty table yields Nothing rather than an empty list, so callers must handle both
            ' Nothing and a populated list.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim g_guicomponentList As New List(Of g_GUIComponent)()
            Dim g_guicomponent As New g_GUIComponent()
            ' Property metadata is read once and reused for every row, since all rows map to the
            ' same type.
            Dim propertyInfo() As System.Reflection.PropertyInfo = g_guicomponent.[GetType]().GetProperties()
            For Each dr As DataRow In dt.Rows
                g_guicomponent = New g_GUIComponent()
                For Each pi As System.Reflection.PropertyInfo In propertyInfo
                    ' Every public property of g_GUIComponent needs a column of the same name in
                    ' the table; the DataRow indexer throws for a missing column.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(g_guicomponent, Nothing, Nothing)
                    Else
                        ' The raw cell value is assigned by reflection, so each column's type must
                        ' be assignable to its property type.
                        pi.SetValue(g_guicomponent, dr(pi.Name), Nothing)
                    End If
                Next
                g_guicomponentList.Add(g_guicomponent)
            Next
            g_guicomponent = Nothing
            propertyInfo = Nothing

            Return g_guicomponentList
        End Function

        ''' <summary>
        ''' Convert List of g_GUIComponent to DataTable instance
        ''' </summary>
        ''' <param name="g_guicomponentList">Instance of List <g_GUIComponent /></param>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal g_guicomponentList As List(Of g_GUIComponent)) As DataTable

            ' An empty list yields Nothing, not an empty table; the first element also supplies
            ' the property list, so the list must not start with Nothing.
            If g_guicomponentList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfo() As System.Reflection.PropertyInfo = g_guicomponentList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            Dim i As Integer = 0
            While (i < propertyInfo.Length)
                Dim pi As System.Reflection.PropertyInfo = propertyInfo(i)
                ' DataColumn cannot use Nullable(Of T), so generic property types are unwrapped by
                ' name: "System.Nullable`1[System.Int32]" is cut at "[" and stripped of brackets
                ' to "System.Int32", which Type.GetType resolves without throwing and ignoring
                ' case.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic types such as String are used directly as the column type.
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While (i < g_guicomponentList.Count)
                Dim g_guicomponent As g_GUIComponent = g_guicomponentList(i)
                dr = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In propertyInfo
                    ' A property value of Nothing becomes DBNull, since DataRow cells use DBNull
                    ' rather than Nothing for missing values.
                    If pi.GetValue(g_guicomponent, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(g_guicomponent, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table corresponds to element i of
                ' the list.
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            propertyInfo = Nothing

            Return dt
        End Function

        #End Region
    End Class
End Namespace
