Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports System.Data.SqlClient
Imports System
Imports AdDataAccessComponent


Namespace DataAccessLayer
Public Class b_HostAccountDalc

#Region "Insert"
    ''' <summary>
    ''' Passing the literal 0 to the ByRef identity parameter makes VB hand over a temporary
    ''' variable, so the key generated by the insert is thrown away; call an overload that takes
    ''' HostAccountId to get it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount)
        Insert(b_hostaccount, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal connectionStringName As String)
        Insert(b_hostaccount, Nothing, connectionStringName, 0)
    End Sub


    ''' <summary>
    ''' The generated key is written back through HostAccountId, and whatever value that variable
    ''' held before is not used by the insert.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByRef HostAccountId As Integer)
        Insert(b_hostaccount, Nothing, String.Empty, HostAccountId)
    End Sub

    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal connectionStringName As String, ByRef HostAccountId As Integer)
        Insert(b_hostaccount, Nothing, connectionStringName, HostAccountId)
    End Sub

    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction, ByRef HostAccountId As Integer)
        Insert(b_hostaccount, transaction, String.Empty, HostAccountId)
    End Sub

    ''' <summary>
    ''' Like the other overloads that pass 0, this one runs the insert under the caller's
    ''' transaction but discards the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_hostaccount, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction)
        Insert(b_hostaccount, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts one row from the entity's six data columns and writes the generated key only into
    ''' the HostAccountId argument; the entity's own HostAccountId is neither sent nor updated.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef HostAccountId As Integer)
        Dim db As Database
        ' An empty or Nothing connection string name falls back to
        ' ConfigManager.ConnectionStringName, and Update, Delete and Retrieve choose their
        ' database the same way.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As System.Data.Common.DbCommand
        Dim val As Object
        Dim sqlCommand As New StringBuilder

        ' The column list and the placeholder list below must keep the same order and count,
        ' because the VALUES clause pairs each placeholder with its column by position.
        sqlCommand.Append("insert into b_HostAccount(")
        sqlCommand.Append("[HostedByAccountId], [HostedAccountId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("HostedByAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("HostedAccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Running select scope_identity() in the same batch makes ExecuteScalar return the
        ' identity value this insert created, not a row count, and CInt converts that value to
        ' Integer.
        sqlCommand.Append(" select scope_identity()")


        dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' A Nullable with no value is sent as DBNull and stored as NULL; integer fields are
        ' otherwise passed through unchanged, including Integer.MinValue.
        If b_hostaccount.HostedByAccountId.HasValue Then
            val = b_hostaccount.HostedByAccountId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("HostedByAccountId"), DbType.Int32, val)
        If b_hostaccount.HostedAccountId.HasValue Then
            val = b_hostaccount.HostedAccountId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("HostedAccountId"), DbType.Int32, val)
        If b_hostaccount.CreatedBy.HasValue Then
            val = b_hostaccount.CreatedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
        ' A CreatedOn equal to DateTime.MinValue counts as missing and is stored as NULL, and
        ' LastModifiedOn below follows the same rule.
        If b_hostaccount.CreatedOn.HasValue AndAlso b_hostaccount.CreatedOn.Value <> DateTime.MinValue Then
            val = b_hostaccount.CreatedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
        If b_hostaccount.LastModifiedBy.HasValue Then
            val = b_hostaccount.LastModifiedBy
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
        If b_hostaccount.LastModifiedOn.HasValue AndAlso b_hostaccount.LastModifiedOn.Value <> DateTime.MinValue Then
            val = b_hostaccount.LastModifiedOn
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)


        ' Without a transaction the Database object supplies the connection; with one, the command
        ' runs on the transaction's connection, so it commits or rolls back together with the
        ' caller's other work.
        Try
            If transaction Is Nothing Then
                HostAccountId = CInt(db.ExecuteScalar(dbCmd))
            Else
                HostAccountId = CInt(db.ExecuteScalar(dbCmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection must stay open until the caller commits or rolls back.
            If transaction Is Nothing AndAlso ((dbCmd.Connection IsNot Nothing) AndAlso (dbCmd.Connection.State = ConnectionState.Open)) Then
                dbCmd.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update"

    ''' <summary>
    ''' Overloads without criteria target the row whose HostAccountId equals the entity's, and every
    ''' overload returns the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount) As Integer
        Return Update(b_hostaccount, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction) As Integer
        Return Update(b_hostaccount, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_hostaccount, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' When criteria are given, the entity supplies only the SET values; its HostAccountId is not
    ''' bound.
    ''' </summary>
    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal criteria As String) As Integer
        Return Update(b_hostaccount, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_hostaccount, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_hostaccount, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Only properties that have a value become SET assignments, so a property left as Nothing
    ''' keeps its stored column unchanged; to write NULL, set the property to Integer.MinValue or
    ''' DateTime.MinValue instead.
    ''' </summary>
    Public Shared Function Update(ByVal b_hostaccount As b_HostAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As System.Data.Common.DbCommand

        Dim sqlCommand As New StringBuilder

        If b_hostaccount.HostedByAccountId.HasValue Then
            ' The separator goes in only when an assignment already exists. For example, with only
            ' HostedAccountId and LastModifiedOn set, the list becomes "HostedAccountId = p1,
            ' LastModifiedOn = p2", where each placeholder is whatever BuildParameterName returns.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("HostedByAccountId = {0}", db.BuildParameterName("HostedByAccountId"))
        End If
        If b_hostaccount.HostedAccountId.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("HostedAccountId = {0}", db.BuildParameterName("HostedAccountId"))
        End If
        If b_hostaccount.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_hostaccount.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_hostaccount.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_hostaccount.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property has a value there is nothing to set, so no command runs and 0 is
        ' returned, the same result as an update that matched no rows.
        If String.IsNullOrEmpty(sqlCommand.ToString()) Then
            Return 0
        End If

        ' Non-empty criteria are appended verbatim as the WHERE text and may match many rows; in
        ' that case no HostAccountId parameter is added further down.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  HostAccountId = {0}", db.BuildParameterName("HostAccountId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The UPDATE prefix is inserted only after the emptiness check above, so that check sees
        ' the SET list alone.
        sqlCommand.Insert(0, "update b_HostAccount set ")

        dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' These guards must mirror the SET conditions above, so that each placeholder in the text
        ' gets exactly one parameter and none is left unbound.
        If b_hostaccount.HostedByAccountId.HasValue Then
            ' The sentinel becomes DBNull: a HostedByAccountId of Integer.MinValue writes NULL
            ' into that column, while HostedByAccountId = 5 writes 5.
            If b_hostaccount.HostedByAccountId = Integer.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("HostedByAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("HostedByAccountId"), DbType.Int32, b_hostaccount.HostedByAccountId)
            End If
        End If
        If b_hostaccount.HostedAccountId.HasValue Then
            If b_hostaccount.HostedAccountId = Integer.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("HostedAccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("HostedAccountId"), DbType.Int32, b_hostaccount.HostedAccountId)
            End If
        End If
        If b_hostaccount.CreatedBy.HasValue Then
            If b_hostaccount.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_hostaccount.CreatedBy)
            End If
        End If
        If b_hostaccount.CreatedOn.HasValue Then
            If b_hostaccount.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_hostaccount.CreatedOn)
            End If
        End If
        If b_hostaccount.LastModifiedBy.HasValue Then
            If b_hostaccount.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_hostaccount.LastModifiedBy)
            End If
        End If
        If b_hostaccount.LastModifiedOn.HasValue Then
            If b_hostaccount.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_hostaccount.LastModifiedOn)
            End If
        End If

        ' The key parameter is bound only when the default WHERE clause was built, matching the
        ' branch that produced the text.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("HostAccountId"), DbType.Int32, b_hostaccount.HostAccountId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCmd)
            Else
                Return db.ExecuteNonQuery(dbCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso ((dbCmd.Connection IsNot Nothing) AndAlso (dbCmd.Connection.State = ConnectionState.Open)) Then
                dbCmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Entity overloads delete the row whose HostAccountId matches the entity. Criteria overloads
    ''' pass Nothing for the entity and delete every row the criteria match. All overloads return
    ''' the number of rows affected.
    ''' </summary>
    Public Shared Function Delete(ByVal b_hostaccount As b_HostAccount) As Integer
        Return Delete(b_hostaccount, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Delete(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_hostaccount, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Delete(ByVal b_hostaccount As b_HostAccount, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_hostaccount, Nothing, transaction, connectionStringName)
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
    Public Shared Function Delete(ByVal b_hostaccount As b_HostAccount, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCmd As DbCommand
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_HostAccount")

        ' With empty criteria the key is read from the entity, so the entity must not be Nothing
        ' on that path; with criteria the entity is never read.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where HostAccountId =  {0}", db.BuildParameterName("HostAccountId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCmd, db.BuildParameterName("HostAccountId"), DbType.Int32, b_hostaccount.HostAccountId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCmd)
            Else
                Return db.ExecuteNonQuery(dbCmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso ((dbCmd.Connection IsNot Nothing) AndAlso (dbCmd.Connection.State = ConnectionState.Open)) Then
                dbCmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve"
    ''' <summary>
    ''' Runs "select * from b_HostAccount" and, when criteria are given, adds them verbatim as the
    ''' WHERE clause; every returned row is turned into an entity, and no rows give an empty list
    ''' rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_HostAccount)

        Dim sql As String = "select * from b_HostAccount"
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to the end before the Finally block closes it, so the
            ' returned list does not depend on the open reader.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return DirectCast(BuildList(dataReader), List(Of b_HostAccount))
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' With empty criteria and the default connection, this returns every row of the table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_HostAccount)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_HostAccount)
        Return Retrieve(criteria, String.Empty)
    End Function

#End Region

#Region "Retrieve By Key Methods "
    ''' <summary>
    ''' The key is formatted into a criteria string and passed to Retrieve, which relies on Retrieve
    ''' returning an empty list when nothing matches; with no match this returns Nothing, and with
    ''' several matches only the first row read.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal hostaccountid As Integer, ByVal connectionStringName As String) As b_HostAccount

        Dim list As List(Of b_HostAccount) = Retrieve(String.Format("HostAccountId = {0}", hostaccountid), connectionStringName)
        If list.Count = 0 Then
            Return Nothing
        End If
        Return list(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal hostaccountid As Integer) As b_HostAccount
        Return RetrieveByKey(hostaccountid, String.Empty)
    End Function

#End Region

#Region "BuildList"
    ''' <summary>
    ''' Reads forward until Read returns False and creates one entity per row; every column named
    ''' below must be present in the result because the reader is indexed by name, which holds for
    ''' the select * used by Retrieve.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_HostAccount)


        Dim list As New List(Of b_HostAccount)
        Dim b_hostaccount As b_HostAccount
        While dataReader.Read()

            b_hostaccount = New b_HostAccount()
            ' A NULL column leaves the property at its default, which for these Nullable
            ' properties means no value.
            If Not (IsDBNull(dataReader("HostAccountId"))) Then
                b_hostaccount.HostAccountId = CInt(dataReader("HostAccountId"))
            End If
            If Not (IsDBNull(dataReader("HostedByAccountId"))) Then
                b_hostaccount.HostedByAccountId = CInt(dataReader("HostedByAccountId"))
            End If
            If Not (IsDBNull(dataReader("HostedAccountId"))) Then
                b_hostaccount.HostedAccountId = CInt(dataReader("HostedAccountId"))
            End If
            If Not (IsDBNull(dataReader("CreatedBy"))) Then
                b_hostaccount.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not (IsDBNull(dataReader("CreatedOn"))) Then
                b_hostaccount.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then
                b_hostaccount.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then
                b_hostaccount.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            list.Add(b_hostaccount)

        End While

        Return list

    End Function

#End Region

#Region "ToListOfObjects method"

    ''' <summary>
    ''' Unlike Retrieve, an empty table returns Nothing rather than an empty list, so callers must
    ''' check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_HostAccount)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim list As New List(Of b_HostAccount)
        Dim b_hostaccount As New b_HostAccount()

        ' The properties are looked up once and reused for every row; the entity created above
        ' exists only to obtain them. Each public property needs a column of the same name in the
        ' table, since the row is indexed by property name.
        Dim props As PropertyInfo() = b_hostaccount.[GetType]().GetProperties()
        Dim dr As DataRow
        For count As Integer = 0 To dt.Rows.Count - 1

            dr = dt.Rows(count)
            b_hostaccount = New b_HostAccount()

            For Each item As PropertyInfo In props

                If dr(item.Name) Is DBNull.Value Then
                    ' A DBNull cell sets the property to Nothing; any other cell is assigned as
                    ' stored, so each column's type must be assignable to its property's type.
                    item.SetValue(b_hostaccount, Nothing, Nothing)
                Else
                    item.SetValue(b_hostaccount, dr(item.Name), Nothing)
                End If
            Next

            list.Add(b_hostaccount)
        Next

        b_hostaccount = Nothing
        props = Nothing

        Return list

    End Function

#End Region

#Region "Recursive List "

#End Region

#Region "ToDataTable method"
    ''' <summary>
    ''' Returns Nothing for an empty list; otherwise the columns come from the public properties of
    ''' the first item's runtime type, and every item is written using those properties.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_hostaccountList As List(Of b_HostAccount)) As DataTable
        Dim dt As DataTable
        Dim dr As DataRow
        Dim count As Integer

        If b_hostaccountList.Count = 0 Then
            Return Nothing
        End If

        Dim props As PropertyInfo() = b_hostaccountList.Item(0).[GetType]().GetProperties()

        dt = New DataTable

        For count = 0 To props.Length - 1
            Dim prop As PropertyInfo = props(count)

            ' A DataColumn cannot take Nullable(Of T) as its type, so the inner type name is cut
            ' from the type's text. For example, "System.Nullable`1[System.Int32]" becomes
            ' "System.Int32" once the part from "[" is kept and the brackets are removed, and
            ' Type.GetType then resolves it case-insensitively without throwing.
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        count = 0
        While count < b_hostaccountList.Count

            Dim b_hostaccount As b_HostAccount = b_hostaccountList.Item(count)
            dr = dt.NewRow()

            For propCount As Integer = 0 To props.Length - 1

                Dim prop As PropertyInfo = props(propCount)
                ' Nothing is written as DBNull.Value, which is how a DataTable marks a missing
                ' value.
                If prop.GetValue(b_hostaccount, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(b_hostaccount, Nothing)
                End If
            Next

            dt.Rows.Add(dr)
            count += 1
        End While

        dr = Nothing
        props = Nothing

        Return dt

    End Function

#End Region

End Class
End Namespace
