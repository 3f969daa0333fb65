#Region "Namespace"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Bank.Model

Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection

#End Region

Namespace DataAccessLayer
''' <summary>
''' Class h_ExprHistoryDalc.
''' </summary>
Public Class h_ExprHistoryDalc
    ''' <summary>
    ''' Saves h_ExprHistory objects to the h_ExprHistory table, reads them back, and converts
    ''' between lists of them and DataTables. Each short Insert, Update and Delete overload fills in
    ''' defaults and forwards to one full overload. That overload picks the database by
    ''' connection-string name, falling back to ConfigManager.ConnectionStringName when the name is
    ''' empty. It then builds parameterized SQL text and runs it either on its own connection or
    ''' inside a caller-supplied DbTransaction. Retrieve and RetrieveByKey append a criteria string
    ''' to a select, and BuildList maps each reader row to a new object. ToListOfObjects and
    ''' ToDataTable map by reflection, matching property names to column names.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory)
        Dim ExprHistoryId As Integer = 0
        Insert(h_exprhistory, Nothing, String.Empty, ExprHistoryId)
    End Sub
    ''' <summary>
    ''' The new key is read into a local and then discarded; use an overload with a ByRef
    ''' ExprHistoryId to get it back.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, connectionStringName As String)
        Dim ExprHistoryId As Integer = 0
        Insert(h_exprhistory, Nothing, connectionStringName, ExprHistoryId)
    End Sub
    ''' <summary>
    ''' ExprHistoryId is overwritten with the identity value that the database generates for the new
    ''' row.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, ByRef ExprHistoryId As Integer)
        Insert(h_exprhistory, Nothing, String.Empty, ExprHistoryId)
    End Sub
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, connectionStringName As String, ByRef ExprHistoryId As Integer)
        Insert(h_exprhistory, Nothing, connectionStringName, ExprHistoryId)
    End Sub
    ''' <summary>
    ''' With a transaction, the insert runs on the transaction's connection, and that connection is
    ''' left open afterwards.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction, ByRef ExprHistoryId As Integer)
        Insert(h_exprhistory, transaction, String.Empty, ExprHistoryId)
    End Sub
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction, connectionStringName As String)
        Dim ExprHistoryId As Integer = 0
        Insert(h_exprhistory, transaction, connectionStringName, ExprHistoryId)
    End Sub
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction)
        Dim ExprHistoryId As Integer = 0
        Insert(h_exprhistory, transaction, String.Empty, ExprHistoryId)
    End Sub

    ''' <summary>
    ''' Every column is always written. Nothing values, and dates equal to DateTime.MinValue, are
    ''' sent as DBNull. The statement ends with "select scope_identity()", so ExecuteScalar returns
    ''' the new row's identity, which CInt converts into ExprHistoryId.
    ''' </summary>
    Public Shared Sub Insert(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction, connectionStringName As String, ByRef ExprHistoryId As Integer)
        Dim db As Database
        ' Nothing and "" both select the default configured connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim dbo As Object
        Dim sqlCommand As New StringBuilder

        ' The column list and the placeholder list below must stay in the same order, because SQL
        ' pairs them by position.
        sqlCommand.Append("insert into h_ExprHistory(")
        sqlCommand.Append("[EmployeeId], [PrevOrgName], [PrevOrgDesig], [PrevOrgFrom], [PrevOrgTo], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "@EmployeeId").
        ' The same call is used again when the parameter is added, so the names match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrevOrgName"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrevOrgDesig"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrevOrgFrom"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PrevOrgTo"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")

        ' scope_identity returns the identity created by this insert in the same batch and scope.
        ' It comes back as a numeric value, which is why CInt is applied to the scalar.
        sqlCommand.Append(" select scope_identity()")


        ' Parameters are added after the command is created. Each name added below must match one
        ' placeholder in the text.
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Unlike Update, Integer.MinValue is not treated as a null marker here; only Nothing
        ' becomes DBNull.
        If h_exprhistory.EmployeeId IsNot Nothing Then
            dbo = h_exprhistory.EmployeeId
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, dbo)

        If h_exprhistory.PrevOrgName IsNot Nothing Then
            dbo = h_exprhistory.PrevOrgName
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgName"), DbType.String, dbo)

        If h_exprhistory.PrevOrgDesig IsNot Nothing Then
            dbo = h_exprhistory.PrevOrgDesig
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgDesig"), DbType.String, dbo)

        ' For the date columns, both Nothing and DateTime.MinValue are stored as NULL. For
        ' example, a date left at its default MinValue is saved as NULL, not as the earliest date.
        If h_exprhistory.PrevOrgFrom IsNot Nothing AndAlso h_exprhistory.PrevOrgFrom.Value <> DateTime.MinValue Then
            dbo = h_exprhistory.PrevOrgFrom
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgFrom"), DbType.DateTime, dbo)

        If h_exprhistory.PrevOrgTo IsNot Nothing AndAlso h_exprhistory.PrevOrgTo.Value <> DateTime.MinValue Then
            dbo = h_exprhistory.PrevOrgTo
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgTo"), DbType.DateTime, dbo)

        ' An empty string is not Nothing, so it is stored as an empty string rather than NULL.
        If h_exprhistory.Remarks IsNot Nothing Then
            dbo = h_exprhistory.Remarks
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, dbo)

        If h_exprhistory.CreatedBy IsNot Nothing Then
            dbo = h_exprhistory.CreatedBy
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbo)

        If h_exprhistory.CreatedOn IsNot Nothing AndAlso h_exprhistory.CreatedOn.Value <> DateTime.MinValue Then
            dbo = h_exprhistory.CreatedOn
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbo)

        If h_exprhistory.LastModifiedBy IsNot Nothing Then
            dbo = h_exprhistory.LastModifiedBy
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbo)

        If h_exprhistory.LastModifiedOn IsNot Nothing AndAlso h_exprhistory.LastModifiedOn.Value <> DateTime.MinValue Then
            dbo = h_exprhistory.LastModifiedOn
        Else
            dbo = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbo)

        ' Without a transaction, the Database object gets and opens a connection itself. With a
        ' transaction, the command joins that transaction's connection, so commit or rollback
        ' stays with the caller.
        Try
            If transaction Is Nothing Then
                ExprHistoryId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ExprHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. A caller's transaction
            ' connection must stay open for the rest of its commands.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' With no criteria, the row is matched by the object's ExprHistoryId.
    ''' </summary>
    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' The criteria text replaces the key filter, so every row it matches receives the same
    ''' assignments.
    ''' </summary>
    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, criteria As String) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, criteria As String, connectionStringName As String) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, criteria As String, transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Update(h_exprhistory, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Update(ByVal h_exprhistory As h_ExprHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder

        Dim dbCommand As DbCommand
        If h_exprhistory.EmployeeId IsNot Nothing Then
            ' A comma is written only before the second and later assignments, detected by the
            ' builder already holding text.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        End If

        If h_exprhistory.PrevOrgName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrevOrgName = {0}", db.BuildParameterName("PrevOrgName"))
        End If

        If h_exprhistory.PrevOrgDesig IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrevOrgDesig = {0}", db.BuildParameterName("PrevOrgDesig"))
        End If

        ' The date and Integer assignments are added whenever the value is not Nothing. A MinValue
        ' is still assigned here, and it is bound as NULL further down.
        If h_exprhistory.PrevOrgFrom IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrevOrgFrom = {0}", db.BuildParameterName("PrevOrgFrom"))
        End If

        If h_exprhistory.PrevOrgTo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PrevOrgTo = {0}", db.BuildParameterName("PrevOrgTo"))
        End If

        If h_exprhistory.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If h_exprhistory.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If h_exprhistory.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If h_exprhistory.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If h_exprhistory.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' The "update ... set" prefix has not been inserted yet, so a length of zero means no
        ' property was set. Returning here avoids running an UPDATE with an empty SET list.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' An empty criteria means update by key. Otherwise the criteria is copied verbatim as SQL
        ' text after " where ", and no ExprHistoryId parameter is added.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ExprHistoryId = {0}", db.BuildParameterName("ExprHistoryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted last so that the emptiness check above sees only the assignments.
        sqlCommand.Insert(0, "update h_ExprHistory set ")


        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each condition that adds a parameter mirrors the condition that added its SET clause, so
        ' every placeholder gets exactly one parameter. Nothing leaves a column unchanged, and
        ' Integer.MinValue writes NULL.
        If h_exprhistory.EmployeeId IsNot Nothing Then
            If h_exprhistory.EmployeeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_exprhistory.EmployeeId)
            End If
        End If

        ' String columns have no null marker here: they are either left unchanged (Nothing) or set
        ' to the given text, including "".
        If h_exprhistory.PrevOrgName IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgName"), DbType.String, h_exprhistory.PrevOrgName)
        End If

        If h_exprhistory.PrevOrgDesig IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgDesig"), DbType.String, h_exprhistory.PrevOrgDesig)
        End If

        ' Setting a date property to DateTime.MinValue is how a caller clears the column to NULL.
        ' Nothing leaves it untouched.
        If h_exprhistory.PrevOrgFrom IsNot Nothing Then
            If h_exprhistory.PrevOrgFrom.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgFrom"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgFrom"), DbType.DateTime, h_exprhistory.PrevOrgFrom)
            End If

        End If

        If h_exprhistory.PrevOrgTo IsNot Nothing Then
            If h_exprhistory.PrevOrgTo.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgTo"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PrevOrgTo"), DbType.DateTime, h_exprhistory.PrevOrgTo)
            End If

        End If

        If h_exprhistory.Remarks IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, h_exprhistory.Remarks)
        End If

        If h_exprhistory.CreatedBy IsNot Nothing Then
            If h_exprhistory.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_exprhistory.CreatedBy)
            End If
        End If

        If h_exprhistory.CreatedOn IsNot Nothing Then
            If h_exprhistory.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_exprhistory.CreatedOn)
            End If

        End If

        If h_exprhistory.LastModifiedBy IsNot Nothing Then
            If h_exprhistory.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_exprhistory.LastModifiedBy)
            End If
        End If

        If h_exprhistory.LastModifiedOn IsNot Nothing Then
            If h_exprhistory.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_exprhistory.LastModifiedOn)
            End If

        End If

        ' The key parameter is bound only when the default key filter was written above. The
        ' object's ExprHistoryId selects the row.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExprHistoryId"), DbType.Int32, h_exprhistory.ExprHistoryId)
        End If

        Dim affectedRows As Integer
        ' An update that matches no row returns 0 rather than throwing.
        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)
            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception


            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return affectedRows
    End Function

    ''' <summary>
    ''' Deletes the row whose key equals the object's ExprHistoryId.
    ''' </summary>
    Public Shared Function Delete(ByVal h_exprhistory As h_ExprHistory) As Integer

        Dim affectedRows As Integer = Delete(h_exprhistory, Nothing, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Delete(h_exprhistory, Nothing, transaction, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(ByVal h_exprhistory As h_ExprHistory, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim affectedRows As Integer = Delete(h_exprhistory, Nothing, transaction, connectionStringName)
        Return affectedRows
    End Function

    ''' <summary>
    ''' These criteria-only overloads pass Nothing for the object. The criteria must be non-empty,
    ''' or the key lookup below dereferences Nothing and throws.
    ''' </summary>
    Public Shared Function Delete(criteria As String) As Integer

        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return affectedRows
    End Function

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

        Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return affectedRows
    End Function

    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

        Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return affectedRows
    End Function

    ''' <summary>
    ''' Deletes either by key, when criteria is empty, or every row that the criteria text matches.
    ''' Returns the affected row count, which is 0 when nothing matched.
    ''' </summary>
    Public Shared Function Delete(ByVal h_exprhistory As h_ExprHistory, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from h_ExprHistory")

        ' The same criteria test decides both the WHERE text and whether the key parameter is
        ' bound below, so the two always agree.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ExprHistoryId =  {0}", db.BuildParameterName("ExprHistoryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' h_exprhistory is read only in this branch, so it may be Nothing whenever criteria is
            ' supplied.
            db.AddInParameter(dbCommand, db.BuildParameterName("ExprHistoryId"), DbType.Int32, h_exprhistory.ExprHistoryId)
        End If

        Dim affectedRows As Integer
        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(dbCommand)
            Else
                affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception


            Throw ex
        Finally
            If transaction Is Nothing Then
                If (dbCommand.Connection IsNot Nothing) Then
                    If (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return affectedRows
    End Function

    ''' <summary>
    ''' An empty criteria returns every row. Otherwise the criteria is appended verbatim after "
    ''' where ", so it must be valid SQL for this table, such as "EmployeeId = 5".
    ''' </summary>
    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of h_ExprHistory)
        Dim query As String = "select * from h_ExprHistory"

        If Not String.IsNullOrEmpty(criteria) Then
            query += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is consumed completely by BuildList before the Finally block runs. The
            ' returned list therefore holds no reference to the open reader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception


            Throw ex
        Finally
            ' Closing the reader in Finally releases it even when BuildList throws partway through
            ' the rows.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of h_ExprHistory)
        Dim h_exprhistoryList As List(Of h_ExprHistory) = Retrieve(String.Empty, String.Empty)

        Return h_exprhistoryList
    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of h_ExprHistory)
        Dim h_exprhistoryList As List(Of h_ExprHistory) = Retrieve(criteria, String.Empty)

        Return h_exprhistoryList
    End Function

    ''' <summary>
    ''' The key is formatted into the criteria text; for example, 42 gives "select * from
    ''' h_ExprHistory where ExprHistoryId = 42". Returns the first match, or Nothing when no row has
    ''' that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal exprhistoryid As Int32, connectionStringName As String) As h_ExprHistory
        Dim criteria As [String] = String.Format("ExprHistoryId = {0}", exprhistoryid)
        Dim h_exprhistoryList As List(Of h_ExprHistory) = Retrieve(criteria, connectionStringName)

        If h_exprhistoryList.Count = 0 Then
            Return Nothing
        End If

        Return h_exprhistoryList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal exprhistoryid As Int32) As h_ExprHistory
        Dim exprHistory As h_ExprHistory = RetrieveByKey(exprhistoryid, String.Empty)

        Return exprHistory
    End Function

    ''' <summary>
    ''' Reads columns by name, so the result set must contain all eleven columns used below, or the
    ''' indexer throws. A NULL column leaves that property as a new h_ExprHistory has it. Rows keep
    ''' the reader's order, and there is one object per row.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_ExprHistory)
        Dim h_exprhistoryList As New List(Of h_ExprHistory)()
        Dim exprHistory As h_ExprHistory

        While dataReader.Read()
            exprHistory = New h_ExprHistory()

            ' CInt and CDate convert the database values, so a column whose type cannot convert
            ' makes the whole read throw.
            If (Not IsDBNull(dataReader("ExprHistoryId"))) Then
                exprHistory.ExprHistoryId = CInt(dataReader("ExprHistoryId"))
            End If

            If (Not IsDBNull(dataReader("EmployeeId"))) Then
                exprHistory.EmployeeId = CInt(dataReader("EmployeeId"))
            End If

            If (Not IsDBNull(dataReader("PrevOrgName"))) Then
                exprHistory.PrevOrgName = CStr(dataReader("PrevOrgName"))
            End If

            If (Not IsDBNull(dataReader("PrevOrgDesig"))) Then
                exprHistory.PrevOrgDesig = CStr(dataReader("PrevOrgDesig"))
            End If

            If (Not IsDBNull(dataReader("PrevOrgFrom"))) Then
                exprHistory.PrevOrgFrom = CDate(dataReader("PrevOrgFrom"))
            End If

            If (Not IsDBNull(dataReader("PrevOrgTo"))) Then
                exprHistory.PrevOrgTo = CDate(dataReader("PrevOrgTo"))
            End If

            If (Not IsDBNull(dataReader("Remarks"))) Then
                exprHistory.Remarks = CStr(dataReader("Remarks"))
            End If

            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                exprHistory.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                exprHistory.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                exprHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                exprHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            h_exprhistoryList.Add(exprHistory)
        End While

        Return h_exprhistoryList
    End Function

#Region "TO DT/LIST OF OBJECTS"

#Region "To List of Objects"

    ''' <summary>
    ''' Returns Nothing for an empty table, not an empty list, so callers must check for it. Every
    ''' public property of h_ExprHistory needs a same-named column in dt, or row(info.Name) throws.
    ''' Values are assigned with SetValue without conversion, so each column's type must be
    ''' assignable to its property.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_ExprHistory)


        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim exprHistory As h_ExprHistory
        Dim h_exprhistorys As New List(Of h_ExprHistory)
        exprHistory = New h_ExprHistory
        ' The property list is read once from a throwaway instance and reused for every row.
        Dim properties() As PropertyInfo = exprHistory.GetType().GetProperties()
        Dim row As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1


            row = dt.Rows(i)

            exprHistory = New h_ExprHistory

            For Each info As PropertyInfo In properties
                ' DBNull becomes Nothing, which SetValue accepts for Nullable and reference-typed
                ' properties.
                If row(info.Name) Is DBNull.Value Then
                    info.SetValue(exprHistory, Nothing, Nothing)
                Else
                    info.SetValue(exprHistory, row(info.Name), Nothing)
                End If
            Next
            h_exprhistorys.Add(exprHistory)
        Next

        exprHistory = Nothing
        properties = Nothing

        Return h_exprhistorys
    End Function

#End Region


#Region "To DataTable"

    ''' <summary>
    ''' Returns Nothing for an empty list, and throws when the list itself is Nothing. One column is
    ''' created per public property of the first item's runtime type, and that same property set is
    ''' used to read every item.
    ''' </summary>
    Public Shared Function ToDataTable(h_exprhistoryList As List(Of h_ExprHistory)) As DataTable


        If h_exprhistoryList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As PropertyInfo = h_exprhistoryList.Item(0).GetType().GetProperties()

        Dim dt As New DataTable()
        For index As Integer = 0 To properties.Length - 1
            Dim info As PropertyInfo = properties(index)
            ' A DataColumn cannot be typed as Nullable, so for generic types the type argument is
            ' used instead. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
            ' stripped of brackets to give "System.Int32". Type.GetType then resolves that name
            ' without throwing and ignoring case.
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If
        Next

        Dim exprHistory As h_ExprHistory
        Dim row As DataRow

        For i As Integer = 0 To h_exprhistoryList.Count - 1
            exprHistory = h_exprhistoryList.Item(i)

            row = dt.NewRow()

            For Each info As PropertyInfo In properties
                ' Nothing is stored as DBNull so that nullable properties round-trip. GetValue
                ' runs twice for each non-null property.
                If info.GetValue(exprHistory, Nothing) Is Nothing Then
                    row(info.Name) = DBNull.Value
                Else
                    row(info.Name) = info.GetValue(exprHistory, Nothing)
                End If
            Next
            dt.Rows.Add(row)
        Next

        row = Nothing
        properties = Nothing

        Return dt
    End Function

#End Region

#End Region

End Class
End Namespace
