Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

Public Class b_activityHistoryDalc

#Region "Insert Method "
    ''' <summary>
    ''' Each Insert overload forwards to the four-argument version, passing Nothing for an omitted
    ''' transaction, String.Empty for an omitted connection name (which selects the configured
    ''' default), and a local throwaway variable when the caller does not ask for the new id.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory)
        Dim activityHistoryId As Integer = 0
        Insert(b_activityhistory, Nothing, String.Empty, activityHistoryId)
    End Sub

    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal connectionStringName As String)
        Dim activityHistoryId As Integer = 0
        Insert(b_activityhistory, Nothing, connectionStringName, activityHistoryId)
    End Sub

    ''' <summary>
    ''' The overloads that take activityHistoryId ByRef are the ones that hand the new row's key
    ''' back to the caller; the others discard it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByRef activityHistoryId As Integer)
        Insert(b_activityhistory, Nothing, String.Empty, activityHistoryId)
    End Sub

    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal connectionStringName As String, ByRef activityHistoryId As Integer)
        Insert(b_activityhistory, Nothing, connectionStringName, activityHistoryId)
    End Sub

    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction, ByRef activityHistoryId As Integer)
        Insert(b_activityhistory, transaction, String.Empty, activityHistoryId)
    End Sub

    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim activityHistoryId As Integer = 0
        Insert(b_activityhistory, transaction, connectionStringName, activityHistoryId)
    End Sub

    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction)
        Dim activityHistoryId As Integer = 0
        Insert(b_activityhistory, transaction, String.Empty, activityHistoryId)
    End Sub

    ''' <summary>
    ''' Builds a parameterised insert of all eight non-key columns plus a trailing identity select,
    ''' binds each field (Nothing becoming DBNull), runs it on the given transaction or on a
    ''' connection of its own, and writes the generated key into activityHistoryId.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef activityHistoryId As Integer)
        Dim db As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so callers
        ' normally omit it; Update, Delete and Retrieve make the same choice.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCommand As String
        Dim paramValue As Object

        Dim sqlCmd As New StringBuilder
        sqlCmd.Append("insert into b_activityHistory(")
        sqlCmd.Append("[activityName], [activityBy], [tag1], [tag2], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCmd.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, and the same call is used again
        ' when the parameters are added below, so the placeholder text and the parameter names
        ' match.
        sqlCmd.AppendFormat("{0}", db.BuildParameterName("activityName"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("activityBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("tag1"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("tag2"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCmd.Append(")")
        ' SCOPE_IDENTITY is a SQL Server function; running it in the same batch as the insert lets
        ' ExecuteScalar return the key this insert generated without a second round trip.
        sqlCmd.Append(" select scope_identity()")

        sqlCommand = sqlCmd.ToString()
        cmd = db.GetSqlStringCommand(sqlCommand)

        ' Unlike Update, Insert applies no sentinel mapping: a field left as Nothing is stored as
        ' NULL, while a set value such as Int32.MinValue is written as it is.
        If b_activityhistory.activityName IsNot Nothing Then
            paramValue = b_activityhistory.activityName
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("activityName"), DbType.String, paramValue)

        If b_activityhistory.activityBy IsNot Nothing Then
            paramValue = b_activityhistory.activityBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("activityBy"), DbType.Int32, paramValue)

        If b_activityhistory.tag1 IsNot Nothing Then
            paramValue = b_activityhistory.tag1
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("tag1"), DbType.String, paramValue)

        If b_activityhistory.tag2 IsNot Nothing Then
            paramValue = b_activityhistory.tag2
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("tag2"), DbType.String, paramValue)

        If b_activityhistory.CreatedBy IsNot Nothing Then
            paramValue = b_activityhistory.CreatedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If b_activityhistory.CreatedOn IsNot Nothing Then
            paramValue = b_activityhistory.CreatedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_activityhistory.LastModifiedBy IsNot Nothing Then
            paramValue = b_activityhistory.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_activityhistory.LastModifiedOn IsNot Nothing Then
            paramValue = b_activityhistory.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try
            If transaction Is Nothing Then
                ' ExecuteScalar returns the identity as an Object, and assigning it to the Integer
                ' ByRef argument converts it, so a key beyond the Int32 range would throw at this
                ' point after the row has already been inserted.
                activityHistoryId = db.ExecuteScalar(cmd)
            Else
                activityHistoryId = db.ExecuteScalar(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied; a transaction's
            ' connection belongs to the caller, who still has to commit or roll back on it, so it
            ' is left open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods "

    ''' <summary>
    ''' Overloads without criteria pass Nothing, which makes the core method match on the entity's
    ''' activityHistoryId; overloads with criteria use that text instead.
    ''' </summary>
    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory) As Integer
        Return Update(b_activityhistory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction) As Integer
        Return Update(b_activityhistory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_activityhistory, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal criteria As String) As Integer
        Return Update(b_activityhistory, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_activityhistory, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_activityhistory, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Returns the number of rows updated. Only fields that are not Nothing go into the SET list,
    ''' so a partly filled entity changes just those columns, and all other columns keep their
    ''' stored values.
    ''' </summary>
    Public Shared Function Update(ByVal b_activityhistory As b_activityHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCmd As New StringBuilder


        If b_activityhistory.activityName IsNot Nothing Then

            ' A comma is added only when the builder already holds an earlier assignment. Example:
            ' with only activityName and tag2 set, the text becomes activityName = (activityName
            ' parameter), tag2 = (tag2 parameter), with no leading or trailing comma.
            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("activityName = {0}", db.BuildParameterName("activityName"))

        End If

        If b_activityhistory.activityBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("activityBy = {0}", db.BuildParameterName("activityBy"))

        End If

        If b_activityhistory.tag1 IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("tag1 = {0}", db.BuildParameterName("tag1"))

        End If

        If b_activityhistory.tag2 IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("tag2 = {0}", db.BuildParameterName("tag2"))

        End If

        If b_activityhistory.CreatedBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If b_activityhistory.CreatedOn IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If b_activityhistory.LastModifiedBy IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If b_activityhistory.LastModifiedOn IsNot Nothing Then

            If (Not String.IsNullOrEmpty(sqlCmd.ToString())) Then
                sqlCmd.Append(", ")
            End If
            sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If


        ' When every field is Nothing there is nothing to set, so 0 is returned without opening a
        ' connection; this check has to run before the where clause is appended.
        If sqlCmd.Length = 0 Then
            Return 0
        End If

        ' Empty criteria targets the single row whose key equals the entity's activityHistoryId;
        ' non-empty criteria is appended verbatim as the whole condition, can match many rows, and
        ' the entity's key is then not used.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCmd.AppendFormat("  where  activityHistoryId = {0}", db.BuildParameterName("activityHistoryId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        ' The update and set keywords are inserted at position 0 only now, because the comma
        ' checks above test whether the builder is empty; adding them first would put a comma
        ' before the first assignment.
        sqlCmd.Insert(0, "update b_activityHistory set ")

        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' Parameters are added under exactly the same conditions as the SET entries above, so each
        ' placeholder in the text has one matching parameter and none is extra.
        If b_activityhistory.activityName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("activityName"), DbType.String, b_activityhistory.activityName)
        End If


        If b_activityhistory.activityBy IsNot Nothing Then
            ' Int32.MinValue acts as a marker for clearing the column: such a value writes NULL,
            ' while Nothing leaves the column out of the update entirely. CreatedBy and
            ' LastModifiedBy follow the same rule.
            If b_activityhistory.activityBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("activityBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("activityBy"), DbType.Int32, b_activityhistory.activityBy)
            End If
        End If


        If b_activityhistory.tag1 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("tag1"), DbType.String, b_activityhistory.tag1)
        End If


        If b_activityhistory.tag2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("tag2"), DbType.String, b_activityhistory.tag2)
        End If


        If b_activityhistory.CreatedBy IsNot Nothing Then
            If b_activityhistory.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_activityhistory.CreatedBy)
            End If
        End If


        If b_activityhistory.CreatedOn IsNot Nothing Then
            ' Comparing a DateTime with Nothing tests for its default value, DateTime.MinValue,
            ' which is written as NULL; any other date is stored as given.
            If b_activityhistory.CreatedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_activityhistory.CreatedOn)
            End If
        End If


        If b_activityhistory.LastModifiedBy IsNot Nothing Then
            If b_activityhistory.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_activityhistory.LastModifiedBy)
            End If
        End If


        If b_activityhistory.LastModifiedOn IsNot Nothing Then
            If b_activityhistory.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_activityhistory.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the where clause built above references it; with
        ' custom criteria the text has no key placeholder to bind.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("activityHistoryId"), DbType.Int32, b_activityhistory.activityHistoryId)
        End If

        Try
            If transaction Is Nothing Then
                ' The row count from ExecuteNonQuery is the return value, so a key that matches no
                ' row gives 0.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods "

    ''' <summary>
    ''' The entity overloads delete by the entity's activityHistoryId; the criteria overloads pass
    ''' Nothing as the entity, which the core method reads only when criteria is empty.
    ''' </summary>
    Public Shared Function Delete(ByVal b_activityhistory As b_activityHistory) As Integer
        Return Delete(b_activityhistory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_activityhistory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_activityhistory As b_activityHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_activityhistory, Nothing, transaction, connectionStringName)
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
    ''' Deletes by key or by a free-form condition and returns the affected row count. When criteria
    ''' is empty, the entity must not be Nothing, because its activityHistoryId supplies the key.
    ''' </summary>
    Public Shared Function Delete(ByVal b_activityhistory As b_activityHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlCmd As New StringBuilder

        sqlCmd.AppendFormat("delete from b_activityHistory")

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCmd.AppendFormat(" where activityHistoryId =  {0}", db.BuildParameterName("activityHistoryId"))
        Else
            ' Criteria text is appended as the whole condition, so every row it matches is
            ' deleted, not just one.
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCmd.ToString())
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(cmd, db.BuildParameterName("activityHistoryId"), DbType.Int32, b_activityhistory.activityHistoryId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as in Insert: only a connection opened for this call is closed
            ' here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods "

    ''' <summary>
    ''' Builds a select of all columns with an optional where clause taken verbatim from criteria,
    ''' reads every row through BuildList and returns the list, which is empty rather than Nothing
    ''' when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_activityHistory)
        Dim sqlCommand As String = "select * from b_activityHistory"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList consumes the whole reader before the Finally block closes it, so the
            ' returned list stays usable after the reader is closed.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws partway through.
            If (dataReader IsNot Nothing) AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of b_activityHistory)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_activityHistory)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the key straight into the criteria (for example, 42 gives activityHistoryId = 42)
    ''' and returns the first row found, or Nothing when there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal activityhistoryid As Int32, ByVal connectionStringName As String) As b_activityHistory
        Dim results As List(Of b_activityHistory) = Retrieve(String.Format("activityHistoryId = {0}", activityhistoryid), connectionStringName)
        If results.Count = 0 Then
            Return Nothing
        Else
            Return results(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal activityhistoryid As Int32) As b_activityHistory
        Return RetrieveByKey(activityhistoryid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads each row into a new entity by column name. A NULL column is skipped and leaves that
    ''' property at its default, so NULL and an unset value look the same afterwards. Every named
    ''' column must be in the result set, or the reader indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_activityHistory)
        Dim results As New List(Of b_activityHistory)
        Dim item As b_activityHistory
        While dataReader.Read()
            item = New b_activityHistory
            ' Values arrive as Object and are converted implicitly to each property's type on
            ' assignment, so the column types must be convertible to the model's types.
            If Not IsDBNull(dataReader("activityHistoryId")) Then item.activityHistoryId = dataReader("activityHistoryId")
            If Not IsDBNull(dataReader("activityName")) Then item.activityName = dataReader("activityName")
            If Not IsDBNull(dataReader("activityBy")) Then item.activityBy = dataReader("activityBy")
            If Not IsDBNull(dataReader("tag1")) Then item.tag1 = dataReader("tag1")
            If Not IsDBNull(dataReader("tag2")) Then item.tag2 = dataReader("tag2")
            If Not IsDBNull(dataReader("CreatedBy")) Then item.CreatedBy = dataReader("CreatedBy")
            If Not IsDBNull(dataReader("CreatedOn")) Then item.CreatedOn = dataReader("CreatedOn")
            If Not IsDBNull(dataReader("LastModifiedBy")) Then item.LastModifiedBy = dataReader("LastModifiedBy")
            If Not IsDBNull(dataReader("LastModifiedOn")) Then item.LastModifiedOn = dataReader("LastModifiedOn")
            results.Add(item)
        End While
        Return results
    End Function

#End Region

#Region "Helper Methods "

    ''' <summary>
    ''' Maps a DataTable onto entities by reflection, matching each public property of
    ''' b_activityHistory to a column of the same name; every property needs such a column, or the
    ''' row indexer throws. An empty table gives Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As Data.DataTable) As List(Of b_activityHistory)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim b_activityhistoryList As List(Of b_activityHistory) = New List(Of b_activityHistory)

        ' This first instance exists only to read the property list once; a fresh entity is
        ' created for each row below.
        Dim item As b_activityHistory = New b_activityHistory

        Dim props As PropertyInfo() = item.GetType().GetProperties()

        Dim dr As DataRow
        For rCount As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(rCount)
            item = New b_activityHistory
            For Each prop As PropertyInfo In props
                ' DBNull becomes Nothing, which for a Nullable property leaves it without a value;
                ' any other value must already match the property's type, because SetValue does no
                ' conversion.
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(item, Nothing, Nothing)
                Else
                    prop.SetValue(item, dr(prop.Name), Nothing)
                End If
            Next
            b_activityhistoryList.Add(item)
        Next
        item = Nothing
        props = Nothing

        Return b_activityhistoryList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property, using the first item's type for the
    ''' schema, then adds one row per item with Nothing written as DBNull. An empty list gives
    ''' Nothing, and a list that is Nothing throws on Count.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_activityhistoryList As List(Of b_activityHistory)) As DataTable

        If b_activityhistoryList.Count = 0 Then
            Return Nothing
        End If

        Dim props As PropertyInfo() = b_activityhistoryList(0).[GetType]().GetProperties()

        Dim dt As DataTable = New DataTable()
        Dim newRow As DataRow


        For i As Integer = 0 To props.Length - 1
            Dim [property] As PropertyInfo = props(i)
            ' DataColumn does not accept Nullable types, so for a generic property the underlying
            ' type is taken from its name: System.Nullable`1[System.Int32] is cut at the first
            ' bracket, the brackets are removed, and Type.GetType resolves System.Int32 without
            ' throwing and with case ignored.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        For i As Integer = 0 To b_activityhistoryList.Count - 1
            Dim item As b_activityHistory = b_activityhistoryList(i)


            newRow = dt.NewRow()

            For Each [property] As PropertyInfo In props
                ' GetValue is called once for the test and again for the value; a Nullable
                ' property without a value returns Nothing, which becomes DBNull so that the
                ' column's underlying type is respected.
                If [property].GetValue(item, Nothing) Is Nothing Then
                    newRow([property].Name) = DBNull.Value
                Else
                    newRow([property].Name) = [property].GetValue(item, Nothing)
                End If
            Next
            ' Rows keep the list's order, so row i of the table is item i of the list.
            dt.Rows.Add(newRow)
        Next

        newRow = Nothing
        props = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
