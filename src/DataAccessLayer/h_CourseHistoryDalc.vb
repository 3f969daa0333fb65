' Reads and writes rows of the h_CourseHistory table for h_CourseHistory objects, using Enterprise
' Library's Database to build and run text SQL commands. Each shorter Insert, Update, Delete,
' Retrieve and RetrieveByKey overload only fills in defaults and forwards to one full overload.
' That overload picks the database by connection string name, builds the SQL, binds the parameters
' and runs the command either on its own connection or inside the caller's transaction. Retrieval
' streams rows through BuildList, which maps columns onto properties by name. ToListOfObjects and
' ToDataTable convert between lists and DataTables by reflecting over the public properties of
' h_CourseHistory, so column names must match property names.
#Region "Namespace"
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region


Namespace DataAccessLayer
''' <summary>
''' Has no fields and every member is Shared, so each call builds its own Database and DbCommand and
''' nothing is carried from one call to the next.
''' </summary>
Public Class h_CourseHistoryDalc

#Region "Insert Methods"


		''' <summary>
		''' Inserts a h_CourseHistory object into the database
		''' </summary>
		''' <returns>Nothing</returns>
		Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory)
			' Passing Nothing for the ByRef key gives the full overload a temporary Int32, so the
			' identity value it reads back is thrown away; callers that need the new key must use
			' an overload that takes CourseHistoryId.
			Insert(h_coursehistory, Nothing, String.Empty, Nothing)
		End Sub

        Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal connectionStringName As String)
            Insert(h_coursehistory, Nothing, connectionStringName, Nothing)
        End Sub

        ''' <summary>
        ''' The new row's identity is written back into CourseHistoryId only after the command
        ''' succeeds; if it throws, the caller's variable keeps the value it had.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByRef CourseHistoryId As Int32)
            Insert(h_coursehistory, Nothing, String.Empty, CourseHistoryId)
        End Sub

        Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal connectionStringName As String, ByRef CourseHistoryId As Int32)
            Insert(h_coursehistory, Nothing, connectionStringName, CourseHistoryId)
        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction and still returns the generated key; the connection
        ''' is left open because the full overload closes only connections it did not get through a
        ''' transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction, ByRef CourseHistoryId As Int32)
            Insert(h_coursehistory, transaction, String.Empty, CourseHistoryId)
        End Sub

        ''' <summary>
		''' Inserts a h_CourseHistory object into the database using the given transaction object
		''' </summary>
		''' <returns>Nothing</returns>
		Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Insert(h_coursehistory, transaction, connectionStringName, Nothing)
		End Sub


		''' <summary>
		''' Joins the caller's transaction but discards the generated key, because the ByRef
		''' argument is given as Nothing.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction)
			Insert(h_coursehistory, transaction, String.Empty, Nothing)
		End Sub


		''' <summary>
		''' All eleven data columns are always written, in the same order in the column list, the
		''' values list and the parameters. CourseHistoryId is not listed; its value is read back
		''' through the trailing scope_identity() as the scalar result of the same batch.
		''' </summary>
		Public Overloads Shared Sub Insert(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CourseHistoryId As Int32)

			Dim db As Database
			' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so every
			' overload that passes String.Empty uses that configured database.
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim sql As String
			Dim dbCommand As DbCommand
			Dim sqlInsertSb As New StringBuilder()

			sqlInsertSb.Append("insert into h_CourseHistory(")

			sqlInsertSb.Append("[EmployeeId], [CourseId], [TrainingNominationId], [StartDate], [EndDate], [Venue], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

			sqlInsertSb.Append(") values( ")
			' The same BuildParameterName call is used again when each parameter is added, so each
			' placeholder in the text and its bound parameter always carry the same name.
			sqlInsertSb.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("CourseId"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("TrainingNominationId"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("StartDate"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("EndDate"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("Venue"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
			sqlInsertSb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

			sqlInsertSb.Append(")")
			' scope_identity() returns only the identity produced in this batch's own scope, so
			' values created by other sessions or by triggers on the table are not picked up.
			sqlInsertSb.Append(" select scope_identity()")

			sql = sqlInsertSb.ToString()

			dbCommand = db.GetSqlStringCommand(sql)

			' tempValue is reused for every parameter, so each branch below must assign it before
			' its AddInParameter call; otherwise the previous column's value would be bound.
			Dim tempValue As Object

			' On insert every Nothing property and Date.MinValue becomes NULL. Int32.MinValue is
			' not turned into NULL here, unlike in Update, which skips Nothing properties and maps
			' those MinValues to NULL.
			If h_coursehistory.EmployeeId IsNot Nothing Then
				tempValue = h_coursehistory.EmployeeId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, tempValue)

			If h_coursehistory.CourseId IsNot Nothing Then
				tempValue = h_coursehistory.CourseId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CourseId"), DbType.Int32, tempValue)

			If h_coursehistory.TrainingNominationId IsNot Nothing Then
				tempValue = h_coursehistory.TrainingNominationId
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, tempValue)

			' A StartDate equal to DateTime.MinValue is treated the same as Nothing and stored as
			' NULL, so callers can use either one to leave the column empty.
			If h_coursehistory.StartDate IsNot Nothing AndAlso h_coursehistory.StartDate.Value <> DateTime.MinValue Then
				tempValue = h_coursehistory.StartDate
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, tempValue)

			If h_coursehistory.EndDate IsNot Nothing AndAlso h_coursehistory.EndDate.Value <> DateTime.MinValue Then
				tempValue = h_coursehistory.EndDate
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("EndDate"), DbType.DateTime, tempValue)

			' Venue is bound as given whenever it is not Nothing, so an empty string is stored as
			' an empty string, not as NULL.
			If Not h_coursehistory.Venue Is Nothing Then
				tempValue = h_coursehistory.Venue
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Venue"), DbType.String, tempValue)

			If Not h_coursehistory.Remarks Is Nothing Then
				tempValue = h_coursehistory.Remarks
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, tempValue)

			If h_coursehistory.CreatedBy IsNot Nothing Then
				tempValue = h_coursehistory.CreatedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempValue)

			If h_coursehistory.CreatedOn IsNot Nothing AndAlso h_coursehistory.CreatedOn.Value <> DateTime.MinValue Then
				tempValue = h_coursehistory.CreatedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempValue)

			If h_coursehistory.LastModifiedBy IsNot Nothing Then
				tempValue = h_coursehistory.LastModifiedBy
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempValue)

			If h_coursehistory.LastModifiedOn IsNot Nothing AndAlso h_coursehistory.LastModifiedOn.Value <> DateTime.MinValue Then
				tempValue = h_coursehistory.LastModifiedOn
			Else
				tempValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempValue)

			' scope_identity() comes back as a decimal, and CType narrows it to Int32 before it is
			' written to the ByRef key.
			Try
				If transaction Is Nothing Then

					CourseHistoryId = CType(db.ExecuteScalar(dbCommand), Int32)
				Else

					' With a transaction, the insert runs on that transaction's connection, so it
					' commits or rolls back together with the caller's other work.
					CourseHistoryId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was given. With a transaction
				' the connection belongs to the caller, and closing it here would break the
				' caller's pending transaction.
				If transaction Is Nothing _
					AndAlso Not dbCommand.Connection Is Nothing _
					AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try

		End Sub

#End Region

#Region "Update Methods"


		''' <summary>
		''' Updates a h_CourseHistory object in the database.
		''' </summary>
		''' <returns>The no of rows updated</returns>
		Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory) As Integer
			' Without criteria, the row is matched by h_coursehistory.CourseHistoryId.
			Return Update(h_coursehistory, Nothing, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Updates a h_CourseHistory object in the database.
		''' </summary>
		''' <returns>The no of rows updated</returns>
		Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction) As Integer
			' Joins the caller's transaction; the connection is left open for the transaction's
			' owner.
			Return Update(h_coursehistory, Nothing, transaction, String.Empty)
		End Function


		''' <summary>
		''' Updates a h_CourseHistory object in the database.
		''' </summary>
		''' <returns>The no of rows updated</returns>
		Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(h_coursehistory, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Updates records on the h_CourseHistory table  that satisfy the given criteria .
		''' </summary>
		''' <returns>The no of rows updated</returns>
		Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal criteria As String) As Integer
			' criteria is appended as raw SQL after where, and every row it matches receives the
			' same set values.
			Return Update(h_coursehistory, criteria, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Updates records on the h_CourseHistory table that satisfy the given criteria .
		''' </summary>
		''' <returns>The no of rows updated</returns>
        Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(h_coursehistory, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates records on the h_CourseHistory table that satisfy the given criteria .
        ''' </summary>
        ''' <returns>The no of rows updated</returns>
        Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(h_coursehistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates records on the h_CourseHistory table that satisfy the given criteria .
        ''' </summary>
        ''' <returns>The no of rows updated</returns>
        Public Overloads Shared Function Update(ByVal h_coursehistory As h_CourseHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Performs a partial update. Only properties that are not Nothing become SET items, so
            ' a property left as Nothing keeps its stored value. An Int32.MinValue or
            ' Date.MinValue value explicitly sets that column to NULL.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As String
            Dim dbCommand As DbCommand
            Dim alSets As New StringBuilder()

            ' A comma is appended only when alSets already holds an item, so the list never starts
            ' with a separator, whatever subset of properties is set.
            If h_coursehistory.EmployeeId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If h_coursehistory.CourseId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("CourseId = {0}", db.BuildParameterName("CourseId"))
            End If
            If h_coursehistory.TrainingNominationId IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("TrainingNominationId = {0}", db.BuildParameterName("TrainingNominationId"))
            End If
            If h_coursehistory.StartDate IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("StartDate = {0}", db.BuildParameterName("StartDate"))
            End If
            If h_coursehistory.EndDate IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("EndDate = {0}", db.BuildParameterName("EndDate"))
            End If
            If h_coursehistory.Venue IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("Venue = {0}", db.BuildParameterName("Venue"))
            End If
            If h_coursehistory.Remarks IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If h_coursehistory.CreatedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If h_coursehistory.CreatedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If h_coursehistory.LastModifiedBy IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If h_coursehistory.LastModifiedOn IsNot Nothing Then
                If (Not String.IsNullOrEmpty(alSets.ToString())) Then
                    alSets.Append(", ")
                End If
                alSets.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            ' With no property set there is nothing to update, so the method returns 0 without
            ' opening a connection. This is the same count a key that matches no row would give.
            If alSets.Length = 0 Then
                Return 0
            End If

            ' For example, with only EmployeeId and Remarks set and no criteria, the final text is
            ' update h_CourseHistory set EmployeeId = P1, Remarks = P2 where CourseHistoryId = P3.
            ' Here P1, P2 and P3 stand for the BuildParameterName forms of those column names.
            If String.IsNullOrEmpty(criteria) Then
                alSets.AppendFormat("  where  CourseHistoryId = {0}", db.BuildParameterName("CourseHistoryId"))
            Else
                alSets.AppendFormat(" where {0}", criteria)
            End If
            ' The update keyword is put in front only after the SET list and WHERE clause are
            ' built, because the empty check above needs alSets to hold nothing but the SET items.
            alSets.Insert(0, "update h_CourseHistory set ")

            sql = alSets.ToString()

            dbCommand = db.GetSqlStringCommand(sql)

            ' Parameters are added under exactly the same conditions as the SET items above, so
            ' every placeholder gets one value and no unused parameter is added. Changing a column
            ' in one block without the other would put the two out of step.
            If h_coursehistory.EmployeeId IsNot Nothing Then
                ' Int32.MinValue marks "set to NULL". For example, EmployeeId = Int32.MinValue
                ' stores NULL in the row, whereas EmployeeId = Nothing leaves the column
                ' untouched.
                If h_coursehistory.EmployeeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_coursehistory.EmployeeId)
                End If
            End If
            If h_coursehistory.CourseId IsNot Nothing Then
                If h_coursehistory.CourseId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CourseId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CourseId"), DbType.Int32, h_coursehistory.CourseId)
                End If
            End If
            If h_coursehistory.TrainingNominationId IsNot Nothing Then
                If h_coursehistory.TrainingNominationId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TrainingNominationId"), DbType.Int32, h_coursehistory.TrainingNominationId)
                End If
            End If
            If h_coursehistory.StartDate IsNot Nothing Then
                If h_coursehistory.StartDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("StartDate"), DbType.DateTime, h_coursehistory.StartDate)
                End If
            End If
            If h_coursehistory.EndDate IsNot Nothing Then
                If h_coursehistory.EndDate.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EndDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EndDate"), DbType.DateTime, h_coursehistory.EndDate)
                End If
            End If
            ' Strings have no NULL marker here. Any Venue that is not Nothing, including an empty
            ' string, is written as given, so Update cannot set Venue to NULL.
            If Not h_coursehistory.Venue Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Venue"), DbType.String, h_coursehistory.Venue)
            End If
            If Not h_coursehistory.Remarks Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, h_coursehistory.Remarks)
            End If
            If h_coursehistory.CreatedBy IsNot Nothing Then
                If h_coursehistory.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_coursehistory.CreatedBy)
                End If
            End If
            If h_coursehistory.CreatedOn IsNot Nothing Then
                If h_coursehistory.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_coursehistory.CreatedOn)
                End If
            End If
            If h_coursehistory.LastModifiedBy IsNot Nothing Then
                If h_coursehistory.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_coursehistory.LastModifiedBy)
                End If
            End If
            If h_coursehistory.LastModifiedOn IsNot Nothing Then
                If h_coursehistory.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_coursehistory.LastModifiedOn)
                End If
            End If
            ' The key parameter is bound only for the default WHERE clause, because with criteria
            ' the text has no CourseHistoryId placeholder. A key that matches no row makes the
            ' method return 0.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CourseHistoryId"), DbType.Int32, h_coursehistory.CourseHistoryId)
            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing _
                    AndAlso Not dbCommand.Connection Is Nothing _
                    AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"


		''' <summary>
		''' Deletes a h_CourseHistory object from the database
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal h_coursehistory As h_CourseHistory) As Integer
			' Deletes the single row keyed by h_coursehistory.CourseHistoryId; the object's other
			' properties are ignored.
			Return Delete(h_coursehistory, Nothing, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Deletes a h_CourseHistory object from the database
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction) As Integer
			Return Delete(h_coursehistory, Nothing, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes a h_CourseHistory object from the database using the given transaction object
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal h_coursehistory As h_CourseHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(h_coursehistory, Nothing, transaction, connectionStringName)
		End Function


		''' <summary>
		''' Deletes records from the h_CourseHistory table  that satisfy the given criteria.
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			' The object is passed as Nothing, so criteria must be non-empty. With empty criteria
			' the full overload reads CourseHistoryId from the Nothing object and fails before any
			' SQL runs.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function


		''' <summary>
		''' Deletes records from the h_CourseHistory table that satisfy the given criteria.
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function


		''' <summary>
		''' Deletes records on the h_CourseHistory table that satisfy the given criteria.
		''' </summary>
		''' <returns>The no of rows deleted</returns>
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function


		''' <summary>
		''' Deletes records from the h_CourseHistory table  that satisfy the given criteria using the given transaction object
		''' </summary>
		''' <returns>The no of rows deleted</returns>
        Public Overloads Shared Function Delete(ByVal h_coursehistory As h_CourseHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Uses criteria as the whole WHERE condition when it is given, and otherwise deletes
            ' by the object's CourseHistoryId. Every matching row is removed, and the affected row
            ' count is returned.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As String
            Dim dbCommand As DbCommand

            Dim sqlWhereSb As New StringBuilder()
            ' The empty argument array only satisfies AppendFormat's signature; the text has no
            ' placeholders, so it is appended unchanged.
            sqlWhereSb.AppendFormat("delete from h_CourseHistory", New Object(-1) {})
            If String.IsNullOrEmpty(criteria) Then
                sqlWhereSb.AppendFormat(" where CourseHistoryId =  {0}", db.BuildParameterName("CourseHistoryId"))
            Else
                sqlWhereSb.AppendFormat(" where {0}", criteria)
            End If
            sql = sqlWhereSb.ToString()

            dbCommand = db.GetSqlStringCommand(sql)

            ' h_coursehistory is read only on this branch, which is why the criteria-only
            ' overloads can pass Nothing for it.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CourseHistoryId"), DbType.Int32, h_coursehistory.CourseHistoryId)
            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing _
                    AndAlso Not dbCommand.Connection Is Nothing _
                    AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Function

#End Region

#Region "Retrieve Methods"


		''' <summary>
		''' Retrieves h_CourseHistory objects  from the database that satisfy a given criteria.
		''' </summary>
		''' <returns>List of h_CourseHistory objects</returns>

        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_CourseHistory)

			' Selects every column so that BuildList can read each one by name. criteria is pasted
			' after where as raw SQL, and when it is empty all rows are returned.
			Dim sql As String

			sql = "select * from h_CourseHistory"

			If Not String.IsNullOrEmpty(criteria) Then
				sql = sql & " where " & criteria
			End If

			Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

			Dim dataReader As DbDataReader = Nothing

			Try
				' The reader goes straight to BuildList, which reads it to the end. The Finally
				' block closes the reader even if mapping a row throws.
				dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If Not (dataReader Is Nothing) Then
					If Not dataReader.IsClosed Then
						dataReader.Close()
					End If
				End If

			End Try

		End Function

        ''' <summary>
        ''' With no criteria and no connection name, this returns every row from the default
        ''' database.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of h_CourseHistory)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of h_CourseHistory)
            Return Retrieve(criteria, String.Empty)
        End Function

		''' <summary>
		''' Retrieves a h_CourseHistory object from the database.
		''' </summary>
		''' <returns>The h_CourseHistory object</returns>

        Public Overloads Shared Function RetrieveByKey(ByVal coursehistoryid As Int32, ByVal connectionStringName As String) As h_CourseHistory
            ' The key is formatted into the criteria text, so lookups share Retrieve's path; for
            ' example, 42 gives where CourseHistoryId = 42. A missing key yields an empty list and
            ' therefore Nothing, and if several rows match, only the first is returned.
            Dim h_coursehistoryList As List(Of h_CourseHistory) = Retrieve(String.Format("CourseHistoryId = {0}", coursehistoryid), connectionStringName)
            If h_coursehistoryList.Count = 0 Then
                Return Nothing
            Else
                Return h_coursehistoryList(0)
            End If
        End Function

        Public Overloads Shared Function RetrieveByKey(ByVal coursehistoryid As Int32) As h_CourseHistory
            Return RetrieveByKey(coursehistoryid, String.Empty)
        End Function
#End Region

        ''' <summary>
        ''' Creates one object per row, in reader order. A column holding DBNull is skipped, so that
        ''' property keeps whatever value a new h_CourseHistory starts with. Every column named
        ''' below must be present in the result, because the reader's indexer fails on an unknown
        ''' name.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_CourseHistory)
            Dim h_coursehistoryList As New List(Of h_CourseHistory)
            Dim h_coursehistory As h_CourseHistory
            Do While dataReader.Read()
                h_coursehistory = New h_CourseHistory()
                ' CType converts the boxed column value, so each column's database type must be
                ' convertible to its property type, for example an int column to Int32.
                If Not Convert.IsDBNull(dataReader("CourseHistoryId")) Then h_coursehistory.CourseHistoryId = CType(dataReader("CourseHistoryId"), Int32)
                If Not Convert.IsDBNull(dataReader("EmployeeId")) Then h_coursehistory.EmployeeId = CType(dataReader("EmployeeId"), Int32)
                If Not Convert.IsDBNull(dataReader("CourseId")) Then h_coursehistory.CourseId = CType(dataReader("CourseId"), Int32)
                If Not Convert.IsDBNull(dataReader("TrainingNominationId")) Then h_coursehistory.TrainingNominationId = CType(dataReader("TrainingNominationId"), Int32)
                If Not Convert.IsDBNull(dataReader("StartDate")) Then h_coursehistory.StartDate = CType(dataReader("StartDate"), DateTime)
                If Not Convert.IsDBNull(dataReader("EndDate")) Then h_coursehistory.EndDate = CType(dataReader("EndDate"), DateTime)
                If Not Convert.IsDBNull(dataReader("Venue")) Then h_coursehistory.Venue = CType(dataReader("Venue"), String)
                If Not Convert.IsDBNull(dataReader("Remarks")) Then h_coursehistory.Remarks = CType(dataReader("Remarks"), String)
                If Not Convert.IsDBNull(dataReader("CreatedBy")) Then h_coursehistory.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not Convert.IsDBNull(dataReader("CreatedOn")) Then h_coursehistory.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then h_coursehistory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then h_coursehistory.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                h_coursehistoryList.Add(h_coursehistory)
            Loop

            Return h_coursehistoryList

        End Function

#Region "ToListOfObjects(DataTable dt)"


        ''' <summary>
        ''' Maps each row to a new h_CourseHistory by setting every public property from the column
        ''' of the same name. An empty table returns Nothing rather than an empty list, so callers
        ''' must check for it.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_CourseHistory)

            Dim dr As DataRow
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim h_coursehistoryList As New List(Of h_CourseHistory)
            Dim h_coursehistory As New h_CourseHistory()

            ' The property list is read once, from a throwaway instance, and reused for all rows;
            ' that instance is replaced inside the loop before any value is set.
            Dim myPropertyInfo As PropertyInfo() = h_coursehistory.[GetType]().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                h_coursehistory = New h_CourseHistory()

                For Each pi As PropertyInfo In myPropertyInfo
                    ' Every property needs a column with the same name, or the DataRow indexer
                    ' throws. DBNull becomes Nothing, and other values are set without conversion,
                    ' so each column's type must fit its property.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(h_coursehistory, Nothing, Nothing)
                    Else
                        pi.SetValue(h_coursehistory, dr(pi.Name), Nothing)
                    End If
                Next pi


                h_coursehistoryList.Add(h_coursehistory)
            Next

            h_coursehistory = Nothing
            myPropertyInfo = Nothing
            Return h_coursehistoryList

        End Function

#End Region

#Region "ToDataTable(List<h_CourseHistory> h_coursehistoryList)"


        ''' <summary>
        ''' Builds a DataTable with one column per public property of h_CourseHistory and one row
        ''' per list item, the reverse of ToListOfObjects. An empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal h_coursehistoryList As List(Of h_CourseHistory)) As DataTable

            If (h_coursehistoryList.Count = 0) Then
                Return Nothing
            End If

            ' The property list comes from the first item's runtime type and is reused for every
            ' item.
            Dim myPropertyInfo As PropertyInfo() = h_coursehistoryList(0).[GetType]().GetProperties()

            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < myPropertyInfo.Length
                Dim pi As PropertyInfo = myPropertyInfo(i)

                ' DataColumn does not accept Nullable types, so the generic argument's name is cut
                ' out of the type's text form. For example, Nullable(Of Int32) prints as
                ' System.Nullable`1[System.Int32]; the part from [ onward is [System.Int32], and
                ' removing the brackets leaves System.Int32. Type.GetType is then called without
                ' throwing and ignoring case.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While

            Dim dr As DataRow
            i = 0
            While i < h_coursehistoryList.Count
                Dim h_coursehistory As h_CourseHistory = h_coursehistoryList(i)
                dr = dt.NewRow()

                For Each pi As PropertyInfo In myPropertyInfo
                    ' Nothing values, including Nullable properties that have no value, become
                    ' DBNull so that the nullable columns accept them.
                    If pi.GetValue(h_coursehistory, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(h_coursehistory, Nothing)
                    End If
                Next

                ' Rows are added in list order, so row i of the table matches item i of the list.
                dt.Rows.Add(dr)
                i += 1
            End While

            dr = Nothing
            myPropertyInfo = Nothing
            Return dt
        End Function

#End Region

End Class
End Namespace
