' ---------------------------------------------------------------------------
'  <summary>
'      Data access class for "t_Institution" table.
'  </summary>
'  <remarks>
'  </remarks>
' ---------------------------------------------------------------------------

Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the t_Institution table for the t_Institution model through the
''' Enterprise Library Database API, using only Shared methods and keeping no state between calls.
''' Each write family (Insert, Update, Delete) sends its short overloads into one full overload.
''' That overload picks the configured or named connection string, builds parameterized SQL and runs
''' it either on its own connection or inside a caller's DbTransaction, closing the connection only
''' in the first case. Retrieve builds a select with an optional raw where clause and hands the
''' reader to BuildList, and RetrieveByKey is a Retrieve on InstitutionId that keeps the first row.
''' ToListOfObjects and ToDataTable convert between model lists and DataTables by matching property
''' names to column names through reflection.
''' </summary>
Public Class t_InstitutionDalc
#Region "Non-Static Methods"

#Region "public virtual int Insert()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution)
            ' The new key written by the full overload lands in this local and is then dropped;
            ' callers that need the generated id use an overload that takes InstitutionId ByRef.
            Dim InstitutionId As Integer = 0
            ' Nothing for the transaction and an empty connection string name make the full
            ' overload run on its own connection to the default database from ConfigManager.
            Insert(t_institution, Nothing, String.Empty, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal connectionStringName As String)
            Dim InstitutionId As Integer = 0
            ' A named connection string selects a database other than the default; with no
            ' transaction, the command opens and closes its own connection.
            Insert(t_institution, Nothing, connectionStringName, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByRef InstitutionId As Integer)
            ' InstitutionId is passed ByRef straight through, so after the call it holds the
            ' identity value the database generated for the new row.
            Insert(t_institution, Nothing, String.Empty, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal connectionStringName As String, ByRef InstitutionId As Integer)
            Insert(t_institution, Nothing, connectionStringName, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction, ByRef InstitutionId As Integer)
            ' Runs inside the caller's transaction on the default connection string; the caller
            ' still commits or rolls back and closes that connection.
            Insert(t_institution, transaction, String.Empty, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.    
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim InstitutionId As Integer = 0
            ' Both transaction and connection name are honoured, but the generated key is
            ' discarded in the local above.
            Insert(t_institution, transaction, connectionStringName, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction)
            Dim InstitutionId As Integer = 0
            Insert(t_institution, transaction, String.Empty, InstitutionId)
        End Sub

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      insert a record into the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be inserted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Sub Insert(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef InstitutionId As Integer)
            ' Full Insert, where every other Insert overload ends; it writes one row and returns
            ' its new identity through InstitutionId.
            Dim db As Database

            ' Nothing or an empty name falls back to ConfigManager.ConnectionStringName, so
            ' passing String.Empty and passing Nothing behave the same.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder

            sqlCommand.Append("insert into t_Institution(")
            
            ' All nine writable columns are always listed whether the model fills them or not;
            ' InstitutionId is left out and read back below through scope_identity.
            sqlCommand.Append("[Name], [Address1], [Address2], [Address3], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            
            sqlCommand.Append(") values( ")
            
            ' Placeholders come from the same BuildParameterName call used when adding the
            ' parameters below, so the names always match; on SQL Server, Name becomes @Name.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("Name"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address1"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address2"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Address3"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            
            sqlCommand.Append(")")
            ' Sent in the same batch as the insert, so ExecuteScalar returns the identity
            ' generated by this insert in this scope rather than one from another session.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
            Dim objValue As Object

            ' A Nothing field becomes DBNull.Value, so the column is stored as SQL NULL; an empty
            ' string is kept as an empty string, not turned into NULL.
            If t_institution.Name IsNot Nothing Then
                objValue = t_institution.Name
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, objValue)

            If t_institution.Address1 IsNot Nothing Then
                objValue = t_institution.Address1
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, objValue)

            If t_institution.Address2 IsNot Nothing Then
                objValue = t_institution.Address2
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, objValue)

            If t_institution.Address3 IsNot Nothing Then
                objValue = t_institution.Address3
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, objValue)

            ' Status, CreatedBy and LastModifiedBy are only checked for Nothing here, so a value
            ' such as Int32.MinValue is inserted as that number; Update instead turns that value
            ' into NULL.
            If t_institution.Status IsNot Nothing Then
                objValue = t_institution.Status
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, objValue)

            If t_institution.CreatedBy IsNot Nothing Then
                objValue = t_institution.CreatedBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

            ' DateTime.MinValue counts as unset just like Nothing and is stored as NULL, which
            ' keeps year 0001 out of a SQL Server datetime column whose range starts in 1753.
            If t_institution.CreatedOn IsNot Nothing AndAlso t_institution.CreatedOn.Value <> DateTime.MinValue Then
                objValue = t_institution.CreatedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

            If t_institution.LastModifiedBy IsNot Nothing Then
                objValue = t_institution.LastModifiedBy
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

            ' Same rule as CreatedOn: Nothing or DateTime.MinValue both write NULL.
            If t_institution.LastModifiedOn IsNot Nothing AndAlso t_institution.LastModifiedOn.Value <> DateTime.MinValue Then
                objValue = t_institution.LastModifiedOn
            Else
                objValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

            Try
                If transaction Is Nothing Then
                    ' scope_identity() comes back as a numeric value that CInt converts to
                    ' Integer; if the insert fails, the exception leaves before InstitutionId is
                    ' assigned.
                    InstitutionId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    InstitutionId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Only a command run without a transaction has its connection closed here; a
                ' transaction's connection belongs to the caller and must stay open until commit
                ' or rollback.
                If (transaction Is Nothing) Then
                    If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "public virtual int Update()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution) As Integer
            ' With Nothing criteria, the full overload updates the single row whose InstitutionId
            ' matches the model's.
            Return Update(t_institution, Nothing, Nothing, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction) As Integer
            ' Same key-based update, run inside the caller's transaction.
            Return Update(t_institution, Nothing, transaction, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(t_institution, Nothing, transaction, connectionStringName)

        End Function

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="criteria">criteria for updating records</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal criteria As String) As Integer
            ' criteria is a raw SQL where clause; with it, the model's InstitutionId is ignored
            ' and every matching row receives the same values.
            Return Update(t_institution, criteria, Nothing, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="criteria">criteria for updating records</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(t_institution, criteria, Nothing, connectionStringName)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="criteria">criteria for updating records</param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based update inside the caller's transaction, so all matched rows change or
            ' none do, depending on how the caller ends the transaction.
            Return Update(t_institution, criteria, transaction, String.Empty)
        End Function


        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      update a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be updated. </param>
        '  <param name="criteria">criteria for updating records</param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Update(ByVal t_institution As t_Institution, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full Update, where every other Update overload ends; it returns the number of rows
            ' changed.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder

            ' Only fields that are not Nothing join the SET list, so Nothing means leave the
            ' column as it is; clearing a column instead uses the sentinel values handled when
            ' parameters are added.
            If (t_institution.Name IsNot Nothing) Then
                ' A comma goes in only once the builder already holds an assignment, so the list
                ' never starts with a separator.
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If (t_institution.Address1 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
            End If

            If (t_institution.Address2 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
            End If

            If (t_institution.Address3 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
            End If

            ' For a model with only Name and Status set, the builder now holds Name = @Name,
            ' Status = @Status on SQL Server.
            If (t_institution.Status IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If (t_institution.CreatedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike in Insert, a CreatedOn of DateTime.MinValue still enters the SET list here;
            ' it is turned into NULL when its parameter is added.
            If (t_institution.CreatedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (t_institution.LastModifiedBy IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (t_institution.LastModifiedOn IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With nothing to set, no statement is run and 0 is returned. The length is checked
            ' before the update prefix is inserted, so the prefix cannot hide an empty list.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Empty criteria targets one row by key, bound as a parameter below; otherwise the
            ' criteria text is appended as given and may match any number of rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  InstitutionId = {0}", db.BuildParameterName("InstitutionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix goes in last; the example above becomes update t_Institution set Name =
            ' @Name, Status = @Status  where  InstitutionId = @InstitutionId.
            sqlCommand.Insert(0, "update t_Institution set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' Parameters are added under the same conditions as the SET entries above, so each
            ' placeholder gets exactly one parameter; changing one list without the other breaks
            ' the command.
            If (t_institution.Name IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, t_institution.Name)
            End If

            If (t_institution.Address1 IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address1"), DbType.String, t_institution.Address1)
            End If

            If (t_institution.Address2 IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address2"), DbType.String, t_institution.Address2)
            End If

            If (t_institution.Address3 IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Address3"), DbType.String, t_institution.Address3)
            End If

            If (t_institution.Status IsNot Nothing) Then
                ' Int32.MinValue is the sentinel for NULL: a Status of Int32.MinValue clears the
                ' column, and any other value is stored as it is.
                If t_institution.Status.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, t_institution.Status)
                End If
            End If
            ' CreatedBy follows the same Int32.MinValue-means-NULL rule as Status.
            If (t_institution.CreatedBy IsNot Nothing) Then
                If t_institution.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_institution.CreatedBy)
                End If
            End If
            If (t_institution.CreatedOn IsNot Nothing) Then
                ' DateTime.MinValue is the date sentinel: it writes NULL to CreatedOn instead of a
                ' date.
                If t_institution.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_institution.CreatedOn)
                End If
            End If
            If (t_institution.LastModifiedBy IsNot Nothing) Then
                ' LastModifiedBy uses the same Int32.MinValue-means-NULL rule.
                If t_institution.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_institution.LastModifiedBy)
                End If
            End If
            If (t_institution.LastModifiedOn IsNot Nothing) Then
                ' LastModifiedOn uses the same DateTime.MinValue-means-NULL rule.
                If t_institution.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_institution.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only when the where clause built above refers to it; a
            ' criteria-based update carries no InstitutionId parameter.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InstitutionId"), DbType.Int32, t_institution.InstitutionId)
            End If


            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected row count, which is 0 when no row
                    ' matches the key or criteria.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when this method opened it without a
                ' caller's transaction.
                If (transaction Is Nothing) Then
                    If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "public virtual int Delete()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record from the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be deleted. </param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal t_institution As t_Institution) As Integer
            ' Deletes by the model's InstitutionId; no other property of the model is read.
            Return Delete(t_institution, Nothing, Nothing, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record from the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be deleted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction) As Integer
            Return Delete(t_institution, Nothing, transaction, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record from the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be deleted. </param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal t_institution As t_Institution, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Key-based delete inside the caller's transaction on a named database.
            Return Delete(t_institution, Nothing, transaction, connectionStringName)
        End Function

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="criteria">criteria for deleting records</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The model is Nothing here, so criteria must be non-empty; with empty criteria the
            ' full overload would read InstitutionId from a Nothing model and throw.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="criteria">criteria for deleting records</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="criteria">criteria for deleting records</param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            ' Criteria-based delete inside the caller's transaction.
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ' overload ---------------------------------------------------------------------------
        '  <summary>
        '      delete a record in the "t_Institution" table.   
        '  </summary>
        '  <param name="t_institution">Model of the  object to be deleted. </param>
        '  <param name="criteria">criteria for deleting records</param>
        '  <param name="transaction">Valid DbTransaction object</param>
        '  <remarks>
        '  </remarks>
        Public Shared Function Delete(ByVal t_institution As t_Institution, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Full Delete, where every other Delete overload ends; it returns the number of rows
            ' removed.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder

            sqlCommand.AppendFormat("delete from t_Institution")
            ' Empty criteria deletes the one row whose key matches the model; otherwise the raw
            ' where clause is used as given and can remove many rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where InstitutionId =  {0}", db.BuildParameterName("InstitutionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            If String.IsNullOrEmpty(criteria) Then
                ' Reached only with empty criteria, and it needs a model that is not Nothing.
                db.AddInParameter(dbCommand, db.BuildParameterName("InstitutionId"), DbType.Int32, t_institution.InstitutionId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Returns the deleted row count, 0 when nothing matched.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If ((dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#End Region

#Region "Static Methods"

#Region "public static List<t_Institution> Retrieve()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      Get data from the "t_Institution" table.   
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function Retrieve() As List(Of t_Institution)
            ' Empty criteria and connection name return every row of the table from the default
            ' database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_Institution)
            ' criteria is used as the where clause on the default connection string.
            Return Retrieve(criteria, String.Empty)
        End Function
        ' ---------------------------------------------------------------------------
        '  <summary>
        '      retrieve the data from the "t_Institution" table.   
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_Institution)
            ' criteria is appended after where word for word, so it must be valid SQL for the
            ' target database; for example, Status = 1 gives select * from t_Institution where
            ' Status = 1.
            Dim sqlQuery As String = "select * from t_Institution"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery &= " where " & criteria
            End If
            Dim db As Database

            ' The same connection-string fallback as the write methods: an empty name means
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing

            Try
                ' The query runs outside any transaction, and BuildList reads every row before the
                ' reader is closed below.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed in Finally whether BuildList succeeds or throws; if
                ' ExecuteReader failed, dataReader is still Nothing and the close is skipped.
                If ((dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function
#End Region

#Region "public static t_Institution RetrieveByKey()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      retrieve the data from the "t_Institution" table based on the primary key.   
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function RetrieveByKey(ByVal institutionid As Integer) As t_Institution
            Return RetrieveByKey(institutionid, String.Empty)
        End Function

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      retrieve the data from the "t_Institution" table based on the primary key.
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function RetrieveByKey(ByVal institutionid As Integer, ByVal connectionStringName As String) As t_Institution
            ' The key is formatted into the criteria text, so 42 gives where InstitutionId = 42;
            ' as an Integer it can only add digits and a sign.
            Dim listTobjects As List(Of t_Institution) = Retrieve(String.Format("InstitutionId = {0}", institutionid), connectionStringName)

            ' No match returns Nothing rather than an empty model; if several rows matched, only
            ' the first is kept.
            If listTobjects.Count = 0 Then
                Return Nothing
            Else
                Return listTobjects(0)
            End If
        End Function


#End Region

#Region "private static List<t_Institution> BuildList()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      builds a List<t_Institution> from DataReader
        '  </summary>
        '  <returns>List<t_Institution></returns>
        '  <remarks>
        '  </remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_Institution)
            ' Turns every row of an open reader into a model, in reader order; the caller owns
            ' closing the reader.
            Dim tobjectList As List(Of t_Institution) = New List(Of t_Institution)
            Dim objt_Institution As t_Institution

            ' Each Read makes a new model; columns are looked up by name, so the result set must
            ' contain all ten columns read below.
            While dataReader.Read()
                objt_Institution = New t_Institution()
                ' A DBNull column is skipped, leaving that property as the new t_Institution set
                ' it rather than assigning a value.
                If (Not IsDBNull(dataReader("InstitutionId"))) Then
                    objt_Institution.InstitutionId = CInt(dataReader("InstitutionId"))
                End If

                If (Not IsDBNull(dataReader("Name"))) Then
                    objt_Institution.Name = CStr(dataReader("Name"))
                End If

                If (Not IsDBNull(dataReader("Address1"))) Then
                    objt_Institution.Address1 = CStr(dataReader("Address1"))
                End If

                If (Not IsDBNull(dataReader("Address2"))) Then
                    objt_Institution.Address2 = CStr(dataReader("Address2"))
                End If

                If (Not IsDBNull(dataReader("Address3"))) Then
                    objt_Institution.Address3 = CStr(dataReader("Address3"))
                End If

                If (Not IsDBNull(dataReader("Status"))) Then
                    objt_Institution.Status = CInt(dataReader("Status"))
                End If

                If (Not IsDBNull(dataReader("CreatedBy"))) Then
                    objt_Institution.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If (Not IsDBNull(dataReader("CreatedOn"))) Then
                    ' CDate turns the stored date into a Date for the model.
                    objt_Institution.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                    objt_Institution.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                    objt_Institution.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                tobjectList.Add(objt_Institution)
            End While


            ' A reader with no rows yields an empty list, never Nothing.
            Return tobjectList
        End Function
#End Region

#Region "public static List<t_Institution> ToList()"

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      Build a List<t_Institution> for a datatable.
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_Institution)
            ' An empty table returns Nothing, not an empty list, so callers must check for
            ' Nothing; dt itself must not be Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim tobjectList As List(Of t_Institution) = New List(Of t_Institution)
                Dim objt_Institution As New t_Institution
                ' The property list is read once from a throwaway instance and reused for every
                ' row.
                Dim properties As PropertyInfo() = objt_Institution.GetType().GetProperties()
                Dim dr As DataRow

                For rowsIndex As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(rowsIndex)
                    objt_Institution = New t_Institution
                    Dim pi As PropertyInfo

                    ' Every public property must have a same-named column in dt, or dr.Item
                    ' throws; values are assigned as stored, so each column's type must be
                    ' assignable to its property.
                    For Each pi In properties
                        ' DBNull becomes Nothing on the model, the reverse of what ToDataTable
                        ' does.
                        If (dr.Item(pi.Name) Is DBNull.Value) Then
                            pi.SetValue(objt_Institution, Nothing, Nothing)
                        Else
                            pi.SetValue(objt_Institution, dr.Item(pi.Name), Nothing)
                        End If

                    Next pi
                    tobjectList.Add(objt_Institution)
                Next rowsIndex
                ' Clearing these locals only drops the method's own references; the returned list
                ' is not affected.
                objt_Institution = Nothing
                properties = Nothing
                Return tobjectList
            End If
        End Function

        ' ---------------------------------------------------------------------------
        '  <summary>
        '      Build a datatable for a List<t_Institution>.
        '  </summary>
        '  <remarks>
        '  </remarks>
        Public Shared Function ToDataTable(ByVal t_institutionList As List(Of t_Institution)) As DataTable
            ' An empty list returns Nothing; the list itself must not be Nothing.
            If t_institutionList.Count = 0 Then
                Return Nothing
            Else
                ' Columns come from the runtime type of the first element, and every element is
                ' then read through those same PropertyInfo objects.
                Dim propertyInfo As PropertyInfo() = t_institutionList(0).GetType().GetProperties()
                Dim dt As DataTable = New DataTable
                Dim i As Integer = 0
                Dim dr As DataRow

                For Each pi As PropertyInfo In propertyInfo
                    ' DataColumn does not accept a Nullable type, so for a generic property the
                    ' type argument is cut from the type name: System.Nullable`1[System.Int32]
                    ' becomes System.Int32, loaded without case sensitivity.
                    If (pi.PropertyType.IsGenericType) Then
                        dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                Next pi

                i = 0

                ' One DataRow is added per element, in list order.
                Do While (i < t_institutionList.Count)
                    Dim t_institution As t_Institution = t_institutionList(i)
                    dr = dt.NewRow()

                    For Each pi As PropertyInfo In propertyInfo
                        ' Nothing property values become DBNull.Value, the DataTable form of a
                        ' missing value, so ToListOfObjects can map them back to Nothing.
                        If (pi.GetValue(t_institution, Nothing) Is Nothing) Then
                            dr(pi.Name) = System.DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(t_institution, Nothing)
                        End If
                    Next pi
                    dt.Rows.Add(dr)

                    i = (i + 1)
                Loop
                dr = Nothing
                propertyInfo = Nothing

                ' Column names equal property names, so the table can go back through
                ' ToListOfObjects.
                Return dt
            End If
        End Function
#End Region

#End Region

End Class
End Namespace
