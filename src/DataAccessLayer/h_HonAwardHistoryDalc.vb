#Region "NameSpace"
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Data
Imports Pelravia.Bank.Model
Imports System.Reflection
#End Region

Namespace DataAccessLayer
''' <summary>
'''Data access class for HonAwardHistory
''' </summary>
Public Class h_HonAwardHistoryDalc

#Region "Insert Method"

    ''' <summary>
    ''' All Insert overloads forward to the four-argument Insert. An empty connection string name
    ''' selects the configured default, and Nothing means no transaction. Overloads without a ByRef
    ''' id pass a literal 0, so the generated key is thrown away.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory)

        Insert(h_honawardhistory, Nothing, String.Empty, 0)

    End Sub

    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal connectionStringName As String)

        Insert(h_honawardhistory, Nothing, connectionStringName, 0)

    End Sub

    ''' <summary>
    ''' The ByRef id is handed on, so the caller's variable gets the key that scope_identity()
    ''' returns after the row is inserted.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByRef HonAwardHistoryId As Integer)

        Insert(h_honawardhistory, Nothing, String.Empty, HonAwardHistoryId)

    End Sub

    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal connectionStringName As String, ByRef HonAwardHistoryId As Integer)

        Insert(h_honawardhistory, Nothing, connectionStringName, HonAwardHistoryId)

    End Sub

    ''' <summary>
    ''' With a transaction and no connection string name, the Database is still built from the
    ''' configured default, and the command runs inside the caller's transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction, ByRef HonAwardHistoryId As Integer)

        Insert(h_honawardhistory, transaction, String.Empty, HonAwardHistoryId)

    End Sub

    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Insert(h_honawardhistory, transaction, connectionStringName, 0)

    End Sub

    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction)

        Insert(h_honawardhistory, transaction, String.Empty, 0)

    End Sub

    ''' <summary>
    ''' Builds one parameterised INSERT covering every column except HonAwardHistoryId, runs it, and
    ''' writes the new identity into HonAwardHistoryId. Properties that are Nothing become SQL NULL.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef HonAwardHistoryId As Integer)

        Dim db As Database
        ' Either an empty string or Nothing picks the default connection string name from
        ' ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As New StringBuilder
        sqlQuery.Append("insert into h_HonAwardHistory(")

        ' The column list and the placeholder list below must stay in the same order and count,
        ' because the INSERT pairs columns with values by position.
        sqlQuery.Append("[EmployeeId], [HonAwardDate], [HonAwardId], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix. With a SQL Server database,
        ' "EmployeeId" becomes "@EmployeeId". The same call is repeated when the parameter is
        ' added, so both names match.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("HonAwardDate"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("HonAwardId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' The identity select is in the same batch as the INSERT. This lets ExecuteScalar return
        ' the key created by this statement. The numeric result is converted to Integer when it is
        ' assigned to HonAwardHistoryId.
        sqlQuery.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString)
        Dim value As Object

        ' Each nullable property is changed to DBNull.Value when it is Nothing, because a
        ' parameter value of Nothing would not be sent as SQL NULL.
        If h_honawardhistory.EmployeeId Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.EmployeeId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, value)

        ' DateTime.MinValue also counts as "no date". A HonAwardDate of 0001-01-01 is stored as
        ' NULL, not as that value.
        If h_honawardhistory.HonAwardDate Is Nothing OrElse h_honawardhistory.HonAwardDate.Value = DateTime.MinValue Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.HonAwardDate
        End If
        db.AddInParameter(cmd, db.BuildParameterName("HonAwardDate"), DbType.DateTime, value)

        ' Integer fields are only checked for Nothing here. Integer.MinValue is inserted as is,
        ' unlike Update, which turns it into NULL.
        If h_honawardhistory.HonAwardId Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.HonAwardId
        End If
        db.AddInParameter(cmd, db.BuildParameterName("HonAwardId"), DbType.Int32, value)

        If h_honawardhistory.Remarks Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.Remarks
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, value)

        If h_honawardhistory.CreatedBy Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.CreatedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If h_honawardhistory.CreatedOn Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.CreatedOn
        End If
        ' CreatedOn is bound as a string parameter and is only checked for Nothing, so no MinValue
        ' mapping applies to it.
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.String, value)

        If h_honawardhistory.LastModifiedBy Is Nothing Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.LastModifiedBy
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

        If h_honawardhistory.LastModifiedOn Is Nothing OrElse h_honawardhistory.LastModifiedOn.Value = DateTime.MinValue Then
            value = DBNull.Value
        Else
            value = h_honawardhistory.LastModifiedOn
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        ' Exceptions are rethrown to the caller. The Finally block below still runs first.
        Try
            If transaction Is Nothing Then
                HonAwardHistoryId = db.ExecuteScalar(cmd)
            Else
                HonAwardHistoryId = db.ExecuteScalar(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when there is no transaction. A transaction's
            ' connection belongs to the caller and must stay open for its later commands and for
            ' commit or rollback.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Update overloads without criteria pass Nothing, so the row is matched by the entity's
    ''' HonAwardHistoryId.
    ''' </summary>
    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory) As Integer

        Return Update(h_honawardhistory, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, _
                                ByVal transaction As DbTransaction) As Integer

        Return Update(h_honawardhistory, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(h_honawardhistory, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' With criteria, the text is added after " where " exactly as given. The entity's
    ''' HonAwardHistoryId is then ignored, and every matching row gets the same values.
    ''' </summary>
    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, ByVal criteria As String) As Integer

        Return Update(h_honawardhistory, criteria, Nothing, String.Empty)

    End Function

    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(h_honawardhistory, criteria, Nothing, connectionStringName)

    End Function

    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(h_honawardhistory, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Does a partial update. Only properties that are not Nothing appear in the SET list, so a
    ''' Nothing property leaves its column unchanged. Returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal h_honawardhistory As h_HonAwardHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sqlQuery As New StringBuilder

        ' A comma goes in only when the builder already holds an assignment, so the first column
        ' written has no leading separator.
        If h_honawardhistory.EmployeeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        End If
        If h_honawardhistory.HonAwardDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("HonAwardDate = {0}", db.BuildParameterName("HonAwardDate"))
        End If
        If h_honawardhistory.HonAwardId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("HonAwardId = {0}", db.BuildParameterName("HonAwardId"))
        End If
        If h_honawardhistory.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If h_honawardhistory.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If h_honawardhistory.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If h_honawardhistory.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If h_honawardhistory.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set. The method returns 0 without
        ' building a command or touching the database.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' When criteria is empty, a key parameter is used in the where clause. In that case the
        ' matching value must be added later from the entity.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  HonAwardHistoryId = {0}", db.BuildParameterName("HonAwardHistoryId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is added last because the SET list had to be checked for
        ' emptiness first. With EmployeeId=5 and Remarks="x", the result is "update
        ' h_HonAwardHistory set EmployeeId = @EmployeeId, Remarks = @Remarks  where
        ' HonAwardHistoryId = @HonAwardHistoryId".
        sqlQuery.Insert(0, "update h_HonAwardHistory set ")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString)

        ' Parameters are added under the same conditions as the SET entries, so every placeholder
        ' gets exactly one value.
        If h_honawardhistory.EmployeeId IsNot Nothing Then
            ' Integer.MinValue means "set to NULL". For example, EmployeeId = Integer.MinValue
            ' writes NULL into the column instead of leaving it unchanged.
            If h_honawardhistory.EmployeeId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_honawardhistory.EmployeeId)
            End If
        End If
        If h_honawardhistory.HonAwardDate IsNot Nothing Then
            ' DateTime.MinValue plays the same role for dates: it clears the column to NULL.
            If h_honawardhistory.HonAwardDate = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("HonAwardDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("HonAwardDate"), DbType.DateTime, h_honawardhistory.HonAwardDate)
            End If
        End If
        If h_honawardhistory.HonAwardId IsNot Nothing Then
            If h_honawardhistory.HonAwardId = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("HonAwardId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("HonAwardId"), DbType.Int32, h_honawardhistory.HonAwardId)
            End If
        End If
        ' Remarks and CreatedOn have no sentinel. An empty string is written as an empty string,
        ' and these columns cannot be set to NULL through this method.
        If h_honawardhistory.Remarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, h_honawardhistory.Remarks)
        End If
        If h_honawardhistory.CreatedBy IsNot Nothing Then
            If h_honawardhistory.CreatedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_honawardhistory.CreatedBy)
            End If
        End If
        If h_honawardhistory.CreatedOn IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.String, h_honawardhistory.CreatedOn)
        End If
        If h_honawardhistory.LastModifiedBy IsNot Nothing Then
            If h_honawardhistory.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_honawardhistory.LastModifiedBy)
            End If
        End If
        If h_honawardhistory.LastModifiedOn IsNot Nothing Then
            If h_honawardhistory.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_honawardhistory.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only when the default key-based where clause was used. This
        ' mirrors the choice made while building the SQL.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("HonAwardHistoryId"), DbType.Int32, h_honawardhistory.HonAwardHistoryId)
        End If

        ' ExecuteNonQuery returns the number of rows changed. A result of 0 means no row matched
        ' the key or criteria.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Delete overloads that take an entity delete by its HonAwardHistoryId.
    ''' </summary>
    Public Shared Function Delete(ByVal h_honawardhistory As h_HonAwardHistory) As Integer

        Return Delete(h_honawardhistory, Nothing, Nothing, String.Empty)

    End Function

    Public Shared Function Delete(ByVal h_honawardhistory As h_HonAwardHistory, _
                                ByVal transaction As DbTransaction) As Integer

        Return Delete(h_honawardhistory, Nothing, transaction, String.Empty)

    End Function

    Public Shared Function Delete(ByVal h_honawardhistory As h_HonAwardHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(h_honawardhistory, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Delete overloads that take only criteria pass Nothing as the entity. For this reason the
    ''' criteria must not be empty, because the key would otherwise be read from that Nothing
    ''' entity.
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
    ''' Deletes either the row whose id matches the entity, or all rows matching the criteria text.
    ''' Returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal h_honawardhistory As h_HonAwardHistory, _
                                 ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from h_HonAwardHistory")
        ' An empty criteria leads to a parameterised delete by key, which removes at most the row
        ' with that id.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where HonAwardHistoryId =  {0}", db.BuildParameterName("HonAwardHistoryId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlQuery.ToString)

        ' The entity must not be Nothing here, because its HonAwardHistoryId supplies the key
        ' value.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("HonAwardHistoryId"), DbType.Int32, h_honawardhistory.HonAwardHistoryId)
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
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns every column of the rows that match. The criteria becomes the where clause exactly
    ''' as given, and no parameters are used. An empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_HonAwardHistory)

        Dim sqlQuery As String = "select * from h_HonAwardHistory"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " + criteria
        End If

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' BuildList reads the reader to its end before returning, so closing it in Finally never
        ' cuts off the returned list.
        Dim reader As DbDataReader = Nothing
        Try
            reader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return (BuildList(reader))
        Catch ex As Exception
            Throw ex
        Finally
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows through the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of h_HonAwardHistory)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_HonAwardHistory)

        Return Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' The key is formatted into the criteria. An id of 42 gives "select * from h_HonAwardHistory
    ''' where HonAwardHistoryId = 42". Returns Nothing when no row matches, and the first row when
    ''' several do.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal honawardhistoryid As Integer, ByVal connectionStringName As String) As h_HonAwardHistory

        Dim h_honawardhistoryList As List(Of h_HonAwardHistory) = Retrieve(String.Format("HonAwardHistoryId = {0}", honawardhistoryid), connectionStringName)

        If h_honawardhistoryList.Count = 0 Then
            Return Nothing
        End If

        Return h_honawardhistoryList(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal honawardhistoryid As Integer) As h_HonAwardHistory
        Return RetrieveByKey(honawardhistoryid, String.Empty)
    End Function

#End Region

#Region "Build Methods"

    ''' <summary>
    ''' Makes one entity per row the reader returns. Columns are read by name, so the reader must
    ''' supply all nine columns, which "select *" on this table provides.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_HonAwardHistory)

        Dim h_honawardhistoryList As New List(Of h_HonAwardHistory)

        While dataReader.Read()

            Dim h_honawardhistory As New h_HonAwardHistory()

            ' A DBNull column is skipped, so that property keeps whatever the new entity starts
            ' with.
            If Not IsDBNull(dataReader("HonAwardHistoryId")) Then
                h_honawardhistory.HonAwardHistoryId = Convert.ToInt32(dataReader("HonAwardHistoryId"))
            End If

            If Not IsDBNull(dataReader("EmployeeId")) Then
                h_honawardhistory.EmployeeId = Convert.ToInt32(dataReader("EmployeeId"))
            End If

            If Not IsDBNull(dataReader("HonAwardDate")) Then
                h_honawardhistory.HonAwardDate = Convert.ToDateTime(dataReader("HonAwardDate"))
            End If

            If Not IsDBNull(dataReader("HonAwardId")) Then
                h_honawardhistory.HonAwardId = Convert.ToInt32(dataReader("HonAwardId"))
            End If

            If Not IsDBNull(dataReader("Remarks")) Then
                h_honawardhistory.Remarks = Convert.ToString(dataReader("Remarks"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                h_honawardhistory.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
            End If

            ' CreatedOn is read as text, matching the string parameter used when it is written.
            If Not IsDBNull(dataReader("CreatedOn")) Then
                h_honawardhistory.CreatedOn = Convert.ToString(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                h_honawardhistory.LastModifiedBy = Convert.ToInt32(dataReader("LastModifiedBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                h_honawardhistory.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
            End If

            h_honawardhistoryList.Add(h_honawardhistory)
        End While

        Return h_honawardhistoryList

    End Function

    ''' <summary>
    ''' Copies a DataTable into entities by reflection. Each public property is filled from the
    ''' column with the same name. An empty table gives Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_HonAwardHistory)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim h_honawardhistoryList As New List(Of h_HonAwardHistory)
        Dim objh_HonAwardHistory As New h_HonAwardHistory
        ' The property list is read once from a template instance and reused for every row.
        Dim properties() As PropertyInfo = objh_HonAwardHistory.GetType().GetProperties()
        Dim dataRow As DataRow

        For Each dataRow In dt.Rows
            objh_HonAwardHistory = New h_HonAwardHistory()
            For Each info As PropertyInfo In properties
                ' Every property needs a column of the same name, or the row indexer throws.
                ' Values are assigned without conversion, so each column's type must already fit
                ' the property.
                If dataRow(info.Name) Is DBNull.Value Then
                    info.SetValue(objh_HonAwardHistory, Nothing, Nothing)
                Else
                    info.SetValue(objh_HonAwardHistory, dataRow(info.Name), Nothing)
                End If
            Next
            h_honawardhistoryList.Add(objh_HonAwardHistory)
        Next
        objh_HonAwardHistory = Nothing
        properties = Nothing
        Return h_honawardhistoryList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per entity. An empty list
    ''' gives Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal h_honawardhistoryList As List(Of h_HonAwardHistory)) As DataTable

        If h_honawardhistoryList.Count = 0 Then
            Return Nothing
        End If
        ' The columns come from the runtime type of the first item, and that property list is
        ' applied to every later item.
        Dim properties() As PropertyInfo = h_honawardhistoryList.Item(0).[GetType]().GetProperties()
        Dim dataTable__1 As New DataTable()
        For Each info As PropertyInfo In properties
            ' A DataColumn cannot use a Nullable type, so the inner type name is taken out.
            ' "System.Nullable`1[System.Int32]" is cut from "[" and the brackets are stripped,
            ' leaving "System.Int32", which is resolved ignoring case without throwing.
            If info.PropertyType.IsGenericType Then
                dataTable__1.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable__1.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
        Next
        Dim dataRow As DataRow
        Dim objh_HonAwardHistory As h_HonAwardHistory
        For i As Integer = 0 To h_honawardhistoryList.Count - 1
            objh_HonAwardHistory = h_honawardhistoryList.Item(i)
            dataRow = dataTable__1.NewRow()
            For Each info As PropertyInfo In properties
                ' A property value of Nothing is stored as DBNull.Value, which DataTable uses for
                ' a missing value.
                If info.GetValue(objh_HonAwardHistory, Nothing) Is Nothing Then
                    dataRow(info.Name) = DBNull.Value
                Else
                    dataRow(info.Name) = info.GetValue(objh_HonAwardHistory, Nothing)
                End If
            Next
            dataTable__1.Rows.Add(dataRow)
        Next
        dataRow = Nothing
        properties = Nothing
        Return dataTable__1
    End Function

#End Region

End Class

End Namespace
