Imports System

Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Static data-access gateway for the k_LockerReturn table. Every public overload funnels into one
''' full Insert, Update, Delete or Retrieve method, which resolves the database, builds
''' parameterised SQL text with db.BuildParameterName, and runs it either on its own connection or
''' inside a DbTransaction the caller supplies.
''' </summary>
Public Class k_LockerReturnDalc

    ''' <summary>
    ''' The generated key is discarded here; the local variable exists only to satisfy the ByRef
    ''' parameter of the full Insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn)
        Dim LockerReturnId As Integer = 0
        Insert(k_lockerreturn, Nothing, String.Empty, LockerReturnId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal connectionStringName As String)
        Dim LockerReturnId As Integer = 0
        Insert(k_lockerreturn, Nothing, connectionStringName, LockerReturnId)
    End Sub

    ''' <summary>
    ''' The ByRef LockerReturnId receives the identity value that the database generated for the new
    ''' row.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByRef LockerReturnId As Integer)
        Insert(k_lockerreturn, Nothing, String.Empty, LockerReturnId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal connectionStringName As String, ByRef LockerReturnId As Integer)
        Insert(k_lockerreturn, Nothing, connectionStringName, LockerReturnId)
    End Sub

    ''' <summary>
    ''' With a transaction but no connection string name, the default configured database is
    ''' created, and the command then runs on the transaction's connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction, ByRef LockerReturnId As Integer)
        Insert(k_lockerreturn, transaction, String.Empty, LockerReturnId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim LockerReturnId As Integer = 0
        Insert(k_lockerreturn, transaction, connectionStringName, LockerReturnId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction)
        Dim LockerReturnId As Integer = 0
        Insert(k_lockerreturn, transaction, String.Empty, LockerReturnId)
    End Sub


    ''' <summary>
    ''' An empty or Nothing connectionStringName falls back to ConfigManager.ConnectionStringName,
    ''' the same rule that Update, Delete and Retrieve follow. LockerReturnId is not in the column
    ''' list; its new value is read back after the insert and assigned to the ByRef argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LockerReturnId As Integer)

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim oParam As Object
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into k_LockerReturn(")
        sqlCommand.Append("[LockerReturnDate], [LockerIssueId], [LockerEntryId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LockerReturnDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LockerIssueId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LockerEntryId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending select scope_identity() in the same batch makes ExecuteScalar return the
        ' identity created by this insert. CInt converts that numeric result to Integer, so a new
        ' key of 42 comes back and sets LockerReturnId to 42.
        sqlCommand.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' A date with no value, or equal to DateTime.MinValue, is stored as NULL, so MinValue acts
        ' as an "unset" marker. The integer columns below are only checked for HasValue.
        If k_lockerreturn.LockerReturnDate.HasValue AndAlso k_lockerreturn.LockerReturnDate.Value <> DateTime.MinValue Then
            oParam = k_lockerreturn.LockerReturnDate
        Else
            oParam = DBNull.Value
        End If
        ' Each parameter name is built with the same BuildParameterName call as the matching
        ' VALUES placeholder, so placeholder and parameter always pair up.
        db.AddInParameter(cmd, db.BuildParameterName("LockerReturnDate"), DbType.DateTime, oParam)
        If k_lockerreturn.LockerIssueId.HasValue Then
            oParam = k_lockerreturn.LockerIssueId
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LockerIssueId"), DbType.Int32, oParam)
        If k_lockerreturn.LockerEntryId.HasValue Then
            oParam = k_lockerreturn.LockerEntryId
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, oParam)
        If k_lockerreturn.CreatedBy.HasValue Then
            oParam = k_lockerreturn.CreatedBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, oParam)
        If k_lockerreturn.CreatedOn.HasValue AndAlso k_lockerreturn.CreatedOn.Value <> DateTime.MinValue Then
            oParam = k_lockerreturn.CreatedOn
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, oParam)
        If k_lockerreturn.LastModifyBy.HasValue Then
            oParam = k_lockerreturn.LastModifyBy
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, oParam)
        If k_lockerreturn.LastModifiedOn.HasValue AndAlso k_lockerreturn.LastModifiedOn.Value <> DateTime.MinValue Then
            oParam = k_lockerreturn.LastModifiedOn
        Else
            oParam = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oParam)

        Try
            ' Without a transaction, the command runs on a connection managed by the Database
            ' object. With one, it runs on the transaction's connection and takes part in its
            ' commit or rollback.
            If (transaction Is Nothing) Then
                LockerReturnId = CInt(db.ExecuteScalar(cmd))
            Else
                LockerReturnId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. Under a transaction, the
            ' caller's connection must stay open for later commands and for the commit.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Without criteria, the row is matched on k_lockerreturn.LockerReturnId.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn) As Integer
        Return Update(k_lockerreturn, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction) As Integer
        Return Update(k_lockerreturn, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(k_lockerreturn, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria is raw SQL text placed after WHERE instead of the key match, so a single call can
    ''' write the same values to many rows.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal criteria As String) As Integer
        Return Update(k_lockerreturn, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(k_lockerreturn, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(k_lockerreturn, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE in which only properties that have a value enter the SET list. A
    ''' property left as Nothing keeps its current column value, while DateTime.MinValue or
    ''' Integer.MinValue writes NULL. For example, an object with only LockerIssueId = 7 and
    ''' LockerReturnId = 3 produces "update k_LockerReturn set LockerIssueId = &lt;param&gt;  where
    ''' LockerReturnId = &lt;param&gt;", using the provider's parameter prefix. Returns the number
    ''' of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal k_lockerreturn As k_LockerReturn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()


        If k_lockerreturn.LockerReturnDate.HasValue Then
            ' The builder is checked for content to decide whether a comma is needed. This works
            ' only because the "update ... set" prefix is inserted at the front afterwards.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LockerReturnDate = {0}", db.BuildParameterName("LockerReturnDate"))
        End If
        If k_lockerreturn.LockerIssueId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LockerIssueId = {0}", db.BuildParameterName("LockerIssueId"))
        End If
        If k_lockerreturn.LockerEntryId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LockerEntryId = {0}", db.BuildParameterName("LockerEntryId"))
        End If
        If k_lockerreturn.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If k_lockerreturn.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If k_lockerreturn.LastModifyBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If k_lockerreturn.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        ' With no column to set there is no statement to run, so 0 is returned without touching
        ' the database, the same result as an update that matched no rows.
        If sqlCommand.Length = 0 Then
            Return 0
        End If
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  LockerReturnId = {0}", db.BuildParameterName("LockerReturnId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is added last so that the emptiness checks above saw only the SET list.
        sqlCommand.Insert(0, "update k_LockerReturn set ")


        cmd = db.GetSqlStringCommand(sqlCommand.ToString())


        ' Parameters are added under the same HasValue tests as the SET list, so every placeholder
        ' in the text gets exactly one parameter and none is left over.
        If k_lockerreturn.LockerReturnDate.HasValue Then
            ' DateTime.MinValue here, and Integer.MinValue in the blocks below, are turned into
            ' DBNull; this is how a column is cleared through this method.
            If (k_lockerreturn.LockerReturnDate.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LockerReturnDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LockerReturnDate"), DbType.DateTime, k_lockerreturn.LockerReturnDate)
            End If

        End If
        If k_lockerreturn.LockerIssueId.HasValue Then
            If (k_lockerreturn.LockerIssueId.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LockerIssueId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LockerIssueId"), DbType.Int32, k_lockerreturn.LockerIssueId)
            End If

        End If
        If k_lockerreturn.LockerEntryId.HasValue Then
            If (k_lockerreturn.LockerEntryId.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockerreturn.LockerEntryId)
            End If

        End If
        If k_lockerreturn.CreatedBy.HasValue Then
            If (k_lockerreturn.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, k_lockerreturn.CreatedBy)
            End If

        End If
        If k_lockerreturn.CreatedOn.HasValue Then
            If (k_lockerreturn.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockerreturn.CreatedOn)
            End If

        End If
        If k_lockerreturn.LastModifyBy.HasValue Then
            If (k_lockerreturn.LastModifyBy.Value = Integer.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockerreturn.LastModifyBy)
            End If

        End If
        If k_lockerreturn.LastModifiedOn.HasValue Then
            If (k_lockerreturn.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockerreturn.LastModifiedOn)
            End If

        End If
        ' The key parameter is bound only when the default WHERE clause was used; with custom
        ' criteria, the text has no key placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LockerReturnId"), DbType.Int32, k_lockerreturn.LockerReturnId)
        End If


        Dim retVal As Integer
        Try
            If (transaction Is Nothing) Then
                retVal = db.ExecuteNonQuery(cmd)
            Else
                retVal = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The same connection-ownership rule as in Insert applies.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

        ' retVal holds ExecuteNonQuery's count of affected rows.
        Return retVal
    End Function

    Public Shared Function Delete(ByVal k_lockerreturn As k_LockerReturn) As Integer
        Return Delete(k_lockerreturn, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction) As Integer
        Return Delete(k_lockerreturn, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal k_lockerreturn As k_LockerReturn, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(k_lockerreturn, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing as the object, so they depend on criteria being
    ''' non-empty. The object is read only to supply the key when criteria is empty.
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
    ''' Deletes either the row whose LockerReturnId matches the given object or every row matched by
    ''' the raw criteria text. For example, criteria "LockerIssueId = 5" yields "delete from
    ''' k_LockerReturn where LockerIssueId = 5". Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal k_lockerreturn As k_LockerReturn, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from k_LockerReturn")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where LockerReturnId =  {0}", db.BuildParameterName("LockerReturnId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())


        ' Mirrors the WHERE choice above: the key parameter exists only when its placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("LockerReturnId"), DbType.Int32, k_lockerreturn.LockerReturnId)
        End If
        Dim retVal As Integer
        Try
            If (transaction Is Nothing) Then
                retVal = db.ExecuteNonQuery(cmd)
            Else
                retVal = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Runs "select * from k_LockerReturn", adding the criteria text after WHERE when one is given;
    ''' empty criteria returns every row. BuildList reads columns by name, so the column order of
    ''' select * does not matter.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of k_LockerReturn)
        Dim sqlCommand As String = "select * from k_LockerReturn"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If


        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads every row before Return completes, and the Finally block then closes
            ' the reader, so callers receive a list that no longer depends on it.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)

            Return BuildList(dataReader)
        Catch ex As Exception

            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()

                End If
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of k_LockerReturn)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of k_LockerReturn)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by key through Retrieve's criteria path, with the integer formatted into
    ''' the SQL text; 15 gives "LockerReturnId = 15". Returns Nothing when no row matches and the
    ''' first row otherwise.
    ''' </summary>
    Public Shared Function RetrieveByKey( _
            ByVal lockerreturnid As Integer, _
            ByVal connectionStringName As String) As k_LockerReturn

        Dim collection As List(Of k_LockerReturn) = Retrieve(String.Format("LockerReturnId = {0}", lockerreturnid), connectionStringName)
        If collection.Count = 0 Then
            Return Nothing
        End If
        Return collection(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal lockerreturnid As Integer) As k_LockerReturn
        Return RetrieveByKey(lockerreturnid, String.Empty)
    End Function

    ''' <summary>
    ''' Advances the reader to its end, creating one k_LockerReturn per row. A NULL column is
    ''' skipped, which leaves that property at the new object's default, so callers cannot tell
    ''' database NULLs from unset values. Each column named here must exist in the result set.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of k_LockerReturn)
        Dim tmpList As New List(Of k_LockerReturn)

        Dim tmpObject As k_LockerReturn
        While (dataReader.Read())
            tmpObject = New k_LockerReturn()

            If Not Convert.IsDBNull(dataReader("LockerReturnId")) Then
                tmpObject.LockerReturnId = Convert.ToInt32(dataReader("LockerReturnId"))
            End If

            If Not Convert.IsDBNull(dataReader("LockerReturnDate")) Then
                tmpObject.LockerReturnDate = Convert.ToDateTime(dataReader("LockerReturnDate"))
            End If

            If Not Convert.IsDBNull(dataReader("LockerIssueId")) Then
                tmpObject.LockerIssueId = Convert.ToInt32(dataReader("LockerIssueId"))
            End If

            If Not Convert.IsDBNull(dataReader("LockerEntryId")) Then
                tmpObject.LockerEntryId = Convert.ToInt32(dataReader("LockerEntryId"))
            End If

            If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
                tmpObject.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
            End If

            If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
                tmpObject.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
            End If

            If Not Convert.IsDBNull(dataReader("LastModifyBy")) Then
                tmpObject.LastModifyBy = Convert.ToInt32(dataReader("LastModifyBy"))
            End If

            If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
                tmpObject.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
            End If


            tmpList.Add(tmpObject)

        End While

        Return tmpList

    End Function

    ''' <summary>
    ''' Maps a DataTable back to objects by reflection: every public property of k_LockerReturn is
    ''' read from the column of the same name, so the table needs a column for each property, and
    ''' DBNull becomes Nothing. An empty table returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of k_LockerReturn)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim lst As List(Of k_LockerReturn) = New List(Of k_LockerReturn)

        Dim obj As k_LockerReturn = New k_LockerReturn()

        ' The property metadata is fetched once from a throwaway instance and reused for every
        ' row.
        Dim pCollection As System.Reflection.PropertyInfo() = obj.GetType().GetProperties()

        For Each dr As DataRow In dt.Rows

            obj = New k_LockerReturn()

            For Each prp As System.Reflection.PropertyInfo In pCollection
                If (dr(prp.Name) Is DBNull.Value) Then
                    prp.SetValue(obj, Nothing, Nothing)
                Else

                    ' The cell value is assigned as it is, so the column's type must be assignable
                    ' to the property, for example an Int32 column into a Nullable(Of Integer)
                    ' property.
                    prp.SetValue(obj, dr(prp.Name), Nothing)
                End If
            Next

            lst.Add(obj)

        Next
        obj = Nothing
        pCollection = Nothing
        Return lst

    End Function

    ''' <summary>
    ''' Works in reverse of ToListOfObjects: one column per public property and one row per object,
    ''' with Nothing stored as DBNull. An empty list returns Nothing, and the columns come from the
    ''' first element's runtime type.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal k_lockerreturnList As List(Of k_LockerReturn)) As DataTable
        If (k_lockerreturnList.Count = 0) Then
            Return Nothing
        End If
        Dim pCollection As System.Reflection.PropertyInfo() = k_lockerreturnList(0).GetType().GetProperties()

        Dim dt As DataTable = New DataTable

        Dim dr As DataRow

        Dim counter As Integer = 0

        Dim prop As System.Reflection.PropertyInfo = Nothing

        While (counter < pCollection.Length)
            prop = pCollection(counter)
            ' DataColumn cannot take a Nullable(Of T) type, so for a generic property the type
            ' argument is recovered from the type's name. "System.Nullable`1[System.Int32]" keeps
            ' the part from "[", then drops the brackets to leave "System.Int32", which GetType
            ' resolves without throwing and ignoring case.
            If prop.PropertyType.IsGenericType Then

                dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))

            End If
            counter = counter + 1
        End While

        counter = 0

        While (counter < k_lockerreturnList.Count)
            Dim obj As k_LockerReturn = k_lockerreturnList(counter)
            dr = dt.NewRow()

            For Each prp As System.Reflection.PropertyInfo In pCollection
                ' The property is read and, when it yields Nothing (such as an unset Nullable),
                ' the cell gets DBNull; otherwise the value is read again and stored.
                If prp.GetValue(obj, Nothing) Is Nothing Then
                    dr(prp.Name) = DBNull.Value
                Else
                    dr(prp.Name) = prp.GetValue(obj, Nothing)
                End If
            Next

            dt.Rows.Add(dr)

            counter = counter + 1
        End While
        dr = Nothing
        pCollection = Nothing
        Return dt

    End Function

End Class
End Namespace
