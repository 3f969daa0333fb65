#Region " Generated Code "
Imports System
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Data.Common

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps rows of the b_TempletFormulae table to b_TempletFormulae objects and back, using the
    ''' Enterprise Library Database object for all SQL work. Each public Insert, Update, Delete,
    ''' Retrieve and RetrieveByKey overload fills in default arguments and forwards to one full
    ''' method. That method picks the database from the given connection string name, or from
    ''' ConfigManager.ConnectionStringName when the name is empty. Writes are built as SQL text with
    ''' named parameters for the column values, run inside the caller's transaction when one is
    ''' passed, and otherwise close the command's connection afterwards. Reads go through BuildList,
    ''' which copies each non-null column onto a new object, while ToListOfObjects and ToDataTable
    ''' convert between objects and a DataTable by matching property names to column names through
    ''' reflection.
    ''' </summary>
    Public Class b_TempletFormulaeDalc

#Region "Insert Overload Method"

        ''' <summary>
        ''' The identity value the insert produces lands in the local FormulaId and is dropped, so
        ''' callers that need the new key must use an overload with a ByRef FormulaId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae)
            Dim FormulaId As Integer = 0
            Insert(b_templetformulae, Nothing, String.Empty, FormulaId)
        End Sub

        ''' <summary>
        ''' The connection string name is passed through unchanged; an empty or Nothing name falls
        ''' back to the configured default in the full Insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal connectionStringName As String)
            Dim FormulaId As Integer = 0
            Insert(b_templetformulae, Nothing, connectionStringName, FormulaId)
        End Sub

        ''' <summary>
        ''' The new identity value is written back through FormulaId only after the insert succeeds;
        ''' if it throws, the caller's variable keeps whatever it held before.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByRef FormulaId As Integer)
            Insert(b_templetformulae, Nothing, String.Empty, FormulaId)
        End Sub

        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal connectionStringName As String, ByRef FormulaId As Integer)
            Insert(b_templetformulae, Nothing, connectionStringName, FormulaId)
        End Sub

        ''' <summary>
        ''' Runs on the caller's transaction, so the row is visible to others only once the caller
        ''' commits, and this class never commits, rolls back or closes that connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction, ByRef FormulaId As Integer)
            Insert(b_templetformulae, transaction, String.Empty, FormulaId)
        End Sub

        ''' <summary>
        ''' Like the overload above, this discards the generated key, but it lets the caller choose
        ''' both a transaction and a named connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim FormulaId As Integer = 0

            Insert(b_templetformulae, transaction, connectionStringName, FormulaId)
        End Sub

        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction)
            Dim FormulaId As Integer = 0
            Insert(b_templetformulae, transaction, String.Empty, FormulaId)
        End Sub

#End Region

#Region "Insert method"

        ' Insert Method 
        Public Shared Sub Insert(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef FormulaId As Integer)
            ' An empty or Nothing connectionStringName selects the default named by ConfigManager;
            ' any other value must be a connection string name that DatabaseFactory can resolve.
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sbSqlQuery As New StringBuilder()
            Dim objectValue As Object

            ' FormulaId is left out of the column list because the database assigns it; the
            ' trailing select scope_identity() makes the same command return that assigned value.
            sbSqlQuery.Append("insert into b_TempletFormulae(")

            ' The order of this column list must match the placeholders appended below one for
            ' one, or values go into the wrong columns.
            sbSqlQuery.Append("[TempletColumnsId], [ReportStructureId], [RowNo], [ColNo], [Formula], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

            sbSqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so the same plain name must
            ' be used here and in the matching AddInParameter call for the placeholder to bind.
            sbSqlQuery.AppendFormat("{0}", db.BuildParameterName("TempletColumnsId"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("ReportStructureId"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("RowNo"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("ColNo"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("Formula"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sbSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sbSqlQuery.Append(")")
            ' scope_identity() returns the identity created in this statement's scope, so
            ' identities from inserts made by triggers do not leak into the result.
            sbSqlQuery.Append(" select scope_identity()")

            sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

            ' Every Nothing property becomes DBNull so the column is written as NULL rather than
            ' left out; unlike Update, Insert has no Integer.MinValue marker and sends that value
            ' as it stands.
            If Not b_templetformulae.TempletColumnsId Is Nothing Then
                objectValue = b_templetformulae.TempletColumnsId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, objectValue)

            If Not b_templetformulae.ReportStructureId Is Nothing Then
                objectValue = b_templetformulae.ReportStructureId
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ReportStructureId"), DbType.Int32, objectValue)

            If Not b_templetformulae.RowNo Is Nothing Then
                objectValue = b_templetformulae.RowNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("RowNo"), DbType.Int32, objectValue)

            If Not b_templetformulae.ColNo Is Nothing Then
                objectValue = b_templetformulae.ColNo
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("ColNo"), DbType.Int32, objectValue)

            If Not b_templetformulae.Formula Is Nothing Then
                objectValue = b_templetformulae.Formula
            Else
                objectValue = DBNull.Value
            End If
            ' Formula is the only text column; it is bound as DbType.String with no length given,
            ' so the provider infers the size from the value.
            db.AddInParameter(sqlCommand, db.BuildParameterName("Formula"), DbType.String, objectValue)

            If Not b_templetformulae.CreatedBy Is Nothing Then
                objectValue = b_templetformulae.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            ' A CreatedOn equal to DateTime.MinValue, the default value of an unset DateTime, is
            ' treated as missing and stored as NULL, just like Nothing.
            If Not b_templetformulae.CreatedOn Is Nothing AndAlso b_templetformulae.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_templetformulae.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If Not b_templetformulae.LastModifiedBy Is Nothing Then
                objectValue = b_templetformulae.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            ' LastModifiedOn follows the same rule as CreatedOn: both Nothing and
            ' DateTime.MinValue are written as NULL.
            If Not b_templetformulae.LastModifiedOn Is Nothing AndAlso b_templetformulae.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_templetformulae.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            ' ExecuteScalar returns the first column of the first row, which here is the
            ' scope_identity() result; CInt turns it into an Integer before it is written back
            ' through FormulaId.
            Try
                If transaction Is Nothing Then
                    ' Without a transaction the library supplies the connection for this one
                    ' command.
                    FormulaId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    ' With a transaction the command runs on that transaction's connection, which
                    ' the caller owns.
                    FormulaId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed, because a caller's
                ' transaction needs its connection open for later commands and for the commit.
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing _
                      AndAlso sqlCommand.Connection.State = ConnectionState.Open Then

                    sqlCommand.Connection.Close()

                End If
            End Try
        End Sub

#End Region

#Region "Update Overload method"

        ''' <summary>
        ''' With criteria Nothing, the full Update matches the row by the object's FormulaId.
        ''' </summary>
        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae) As Integer
            Return Update(b_templetformulae, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(b_templetformulae, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_templetformulae, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' criteria is SQL text placed after WHERE unchanged; when it is given, FormulaId is
        ''' ignored and every matching row receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal criteria As String) As Integer
            Return Update(b_templetformulae, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_templetformulae, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(b_templetformulae, criteria, transaction, String.Empty)
        End Function

#End Region

#Region "Update Method"

        ''' <summary>
        ''' Returns the number of rows affected, or 0 without contacting the database when every
        ''' settable property is Nothing.
        ''' </summary>
        Public Shared Function Update(ByVal b_templetformulae As b_TempletFormulae, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim sbSqlQuery As New StringBuilder()

            ' Builds the SET list from non-Nothing properties only, so a Nothing property leaves
            ' its column unchanged; a comma goes before each item after the first. Example: with
            ' only RowNo and Formula set and the @ prefix, the text becomes RowNo = @RowNo,
            ' Formula = @Formula.
            If Not b_templetformulae.TempletColumnsId Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("TempletColumnsId = {0}", db.BuildParameterName("TempletColumnsId"))
            End If
            If Not b_templetformulae.ReportStructureId Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("ReportStructureId = {0}", db.BuildParameterName("ReportStructureId"))
            End If
            If Not b_templetformulae.RowNo Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("RowNo = {0}", db.BuildParameterName("RowNo"))
            End If
            If Not b_templetformulae.ColNo Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("ColNo = {0}", db.BuildParameterName("ColNo"))
            End If
            If Not b_templetformulae.Formula Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("Formula = {0}", db.BuildParameterName("Formula"))
            End If
            If Not b_templetformulae.CreatedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' The SET item is added for any non-Nothing date; whether it becomes NULL or a value
            ' is decided later, when the parameters are bound.
            If Not b_templetformulae.CreatedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If Not b_templetformulae.LastModifiedBy Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If Not b_templetformulae.LastModifiedOn Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With nothing to set, the method returns 0 rows affected before building a command,
            ' so an all-Nothing object is a no-op.
            If sbSqlQuery.Length = 0 Then
                Return 0
            End If

            ' The default WHERE matches on the key, so one row at most is updated; a caller's
            ' criteria can match any number of rows.
            If String.IsNullOrEmpty(criteria) Then
                sbSqlQuery.AppendFormat("  where  FormulaId = {0}", db.BuildParameterName("FormulaId"))
            Else
                sbSqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The update prefix is inserted at position 0 only after the emptiness check, because
            ' both that check and the comma logic above rely on the builder holding just the SET
            ' items.
            sbSqlQuery.Insert(0, "update b_TempletFormulae set ")
            sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())

            ' Parameters are added under the same conditions as the SET items, so every
            ' placeholder gets a value. Because Nothing already means leave unchanged,
            ' Integer.MinValue is the marker for writing NULL: for example, RowNo =
            ' Integer.MinValue sets RowNo to NULL.
            If Not b_templetformulae.TempletColumnsId Is Nothing Then
                If b_templetformulae.TempletColumnsId = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("TempletColumnsId"), DbType.Int32, b_templetformulae.TempletColumnsId)
                End If
            End If
            If Not b_templetformulae.ReportStructureId Is Nothing Then
                If b_templetformulae.ReportStructureId = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ReportStructureId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ReportStructureId"), DbType.Int32, b_templetformulae.ReportStructureId)
                End If
            End If
            If Not b_templetformulae.RowNo Is Nothing Then
                If b_templetformulae.RowNo = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("RowNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("RowNo"), DbType.Int32, b_templetformulae.RowNo)
                End If
            End If
            If Not b_templetformulae.ColNo Is Nothing Then
                If b_templetformulae.ColNo = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ColNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("ColNo"), DbType.Int32, b_templetformulae.ColNo)
                End If
            End If
            ' Formula has no NULL marker: a non-Nothing string, including an empty one, is written
            ' as it is, and Nothing leaves the column unchanged.
            If Not b_templetformulae.Formula Is Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("Formula"), DbType.String, b_templetformulae.Formula)
            End If
            If Not b_templetformulae.CreatedBy Is Nothing Then
                If b_templetformulae.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_templetformulae.CreatedBy)
                End If
            End If
            ' For dates, DateTime.MinValue is the NULL marker, the same value that Insert treats
            ' as missing.
            If Not b_templetformulae.CreatedOn Is Nothing Then
                If b_templetformulae.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_templetformulae.CreatedOn)
                End If
            End If
            If Not b_templetformulae.LastModifiedBy Is Nothing Then
                If b_templetformulae.LastModifiedBy = Integer.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templetformulae.LastModifiedBy)
                End If
            End If
            If Not b_templetformulae.LastModifiedOn Is Nothing Then
                If b_templetformulae.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templetformulae.LastModifiedOn)
                End If
            End If

            ' FormulaId is bound only when the default key WHERE was used, which keeps it in step
            ' with the placeholder added above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("FormulaId"), DbType.Int32, b_templetformulae.FormulaId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing _
                      AndAlso sqlCommand.Connection.State = ConnectionState.Open Then

                    sqlCommand.Connection.Close()

                End If
            End Try
        End Function

#End Region

#Region "Delete Overload method"

        ''' <summary>
        ''' Deletes the row whose key equals the object's FormulaId; no other property of the object
        ''' is read.
        ''' </summary>
        Public Shared Function Delete(ByVal b_templetformulae As b_TempletFormulae) As Integer
            Return Delete(b_templetformulae, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(b_templetformulae, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_templetformulae As b_TempletFormulae, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_templetformulae, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The object passed on is Nothing, so criteria must be a non-empty condition here, because
        ''' the key path reads FormulaId from the object.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

#End Region

#Region "Delete Method"

        ''' <summary>
        ''' Returns the number of rows deleted. The object is read only when criteria is empty; with
        ''' criteria it may be Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal b_templetformulae As b_TempletFormulae, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sbSqlQuery As New StringBuilder()

            ' The statement always gets a WHERE clause, taken either from the key or from the
            ' caller's criteria text.
            sbSqlQuery.AppendFormat("delete from b_TempletFormulae")
            If String.IsNullOrEmpty(criteria) Then
                sbSqlQuery.AppendFormat(" where FormulaId =  {0}", db.BuildParameterName("FormulaId"))
            Else
                sbSqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sbSqlQuery.ToString())
            ' This check repeats the one above, so the FormulaId parameter is bound exactly when
            ' its placeholder is in the text.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("FormulaId"), DbType.Int32, b_templetformulae.FormulaId)
            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(sqlCommand)
                Else
                    Return db.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing _
                      AndAlso sqlCommand.Connection.State = ConnectionState.Open Then

                    sqlCommand.Connection.Close()

                End If
            End Try
        End Function

#End Region

#Region " Retrieve "

        ''' <summary>
        ''' criteria is appended after WHERE as raw SQL text, and empty criteria returns every row;
        ''' no match gives an empty list, never Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TempletFormulae)
            Dim sqlQuery As String = "select * from b_TempletFormulae"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As System.Data.Common.DbDataReader = Nothing
            Try
                ' No transaction is used, so reads here do not see uncommitted changes made inside
                ' a caller's open transaction unless the database isolation allows it.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), System.Data.Common.DbDataReader)
                ' BuildList reads the reader to the end before the Finally block closes it, so the
                ' list is complete when returned.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether BuildList succeeds or throws, and only if it was
                ' created and is still open.
                If Not (dataReader Is Nothing) Then
                    If Not (dataReader.IsClosed) Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns all rows from the default database.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_TempletFormulae)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_TempletFormulae)
            Return Retrieve(criteria, String.Empty)
        End Function

#End Region

#Region "Retrieve by key"

        ''' <summary>
        ''' Builds the criteria from the integer, for example 42 gives FormulaId = 42. It returns
        ''' Nothing when no row matches and the first row in reader order if several do.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal formulaid As Integer, ByVal connectionStringName As String) As b_TempletFormulae
            Dim infos As List(Of b_TempletFormulae) = Retrieve(String.Format("FormulaId = {0}", formulaid), connectionStringName)
            If infos.Count = 0 Then
                Return Nothing
            End If
            Return infos(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal formulaid As Integer) As b_TempletFormulae
            Return RetrieveByKey(formulaid, String.Empty)
        End Function

#End Region

#Region "Build List from Reader"

        ''' <summary>
        ''' Reads columns by name, so the result set must contain all ten columns, which select *
        ''' supplies. A NULL column leaves that property at the value a new object has.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of b_TempletFormulae)
            Dim b_templetformulaeList As New List(Of b_TempletFormulae)
            Dim b_templetformulae As b_TempletFormulae
            While dataReader.Read()
                b_templetformulae = New b_TempletFormulae()

                ' FormulaId is only read here and is never written by Insert or Update, since the
                ' database assigns it.
                If Not IsDBNull(dataReader("FormulaId")) Then
                    b_templetformulae.FormulaId = CType(dataReader("FormulaId"), Integer)
                End If
                If Not IsDBNull(dataReader("TempletColumnsId")) Then
                    b_templetformulae.TempletColumnsId = CType(dataReader("TempletColumnsId"), Integer)
                End If
                If Not IsDBNull(dataReader("ReportStructureId")) Then
                    b_templetformulae.ReportStructureId = CType(dataReader("ReportStructureId"), Integer)
                End If
                If Not IsDBNull(dataReader("RowNo")) Then
                    b_templetformulae.RowNo = CType(dataReader("RowNo"), Integer)
                End If
                If Not IsDBNull(dataReader("ColNo")) Then
                    b_templetformulae.ColNo = CType(dataReader("ColNo"), Integer)
                End If
                ' CType to String and the other casts require the column's runtime type to convert
                ' to the property's type, for example an int column for the Integer properties.
                If Not IsDBNull(dataReader("Formula")) Then
                    b_templetformulae.Formula = CType(dataReader("Formula"), String)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_templetformulae.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_templetformulae.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_templetformulae.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_templetformulae.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If

                b_templetformulaeList.Add(b_templetformulae)
            End While
            Return b_templetformulaeList
        End Function

#End Region

#Region "ToListOfObjects"

        ''' <summary>
        ''' Returns Nothing, not an empty list, for a table with no rows. Every public property of
        ''' b_TempletFormulae needs a column of the same name in dt, because dr(pi.Name) is read for
        ''' each one.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_TempletFormulae)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim b_templetformulaeList As New List(Of b_TempletFormulae)
            Dim b_templetformulae As New b_TempletFormulae
            ' The property list is read once from a sample object and reused for every row.
            Dim propertyInfos As PropertyInfo() = b_templetformulae.[GetType]().GetProperties()
            Dim i As Integer = 0
            Dim dr As DataRow
            While i < dt.Rows.Count
                dr = dt.Rows(i)
                b_templetformulae = New b_TempletFormulae()
                For Each pi As PropertyInfo In propertyInfos
                    ' DBNull becomes Nothing on the property; any other value is assigned
                    ' directly, so its type must fit the property type.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(b_templetformulae, Nothing, Nothing)
                    Else
                        pi.SetValue(b_templetformulae, dr(pi.Name), Nothing)
                    End If
                Next
                b_templetformulaeList.Add(b_templetformulae)
                i += 1
            End While

            b_templetformulae = Nothing
            propertyInfos = Nothing
            Return b_templetformulaeList
        End Function

#End Region

#Region "ToDataTable"

        ''' <summary>
        ''' Returns Nothing for an empty list. Otherwise it makes one column per public property of
        ''' the first item's type and one row per item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_templetformulaeList As List(Of b_TempletFormulae)) As DataTable
            If b_templetformulaeList.Count = 0 Then
                Return Nothing
            End If
            Dim propertyInfos As PropertyInfo() = b_templetformulaeList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < propertyInfos.Length
                Dim pi As PropertyInfo = propertyInfos(i)
                ' For a generic type such as Nullable(Of Integer), the type's text is
                ' System.Nullable`1[System.Int32]; cutting from the bracket and removing the
                ' brackets gives System.Int32, which Type.GetType resolves with throwOnError False
                ' and ignoreCase True, so the column holds the underlying type.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Non-generic property types such as String are used as the column type
                    ' directly.
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                i += 1
            End While
            Dim dr As DataRow
            Dim b_templetformulae As b_TempletFormulae
            i = 0
            While i < b_templetformulaeList.Count
                b_templetformulae = b_templetformulaeList(i)
                dr = dt.NewRow()
                For Each pi As PropertyInfo In propertyInfos
                    ' A Nothing property value is stored as DBNull, because a DataRow holds
                    ' DBNull, not Nothing, for a missing value.
                    If pi.GetValue(b_templetformulae, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(b_templetformulae, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While

            dr = Nothing
            propertyInfos = Nothing
            Return dt
        End Function

#End Region

    End Class
End Namespace
#End Region
