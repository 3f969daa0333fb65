#Region "References"

Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Shared data-access helper for the g_ClientDocMap table; no state is kept between calls. Each
''' family of overloads (Insert, Update, Delete, Retrieve) funnels into one full method that creates
''' its own Database, builds the SQL text with provider-named parameters and runs it. The Retrieve
''' family maps result rows back to objects through BuildList. A connection-string name that is
''' Nothing or empty falls back to ConfigManager.ConnectionStringName.
''' </summary>
Public Class g_ClientDocMapDalc

#Region "Insert"

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap)
        ' Callers of this overload don't get the new key back, so a local throwaway receives the
        ' ByRef result.
        Dim ClientDocMapId As Integer = 0
        ' Passing Nothing for the transaction makes the full Insert run on its own connection and
        ' close it afterwards; String.Empty selects the default connection-string name.
        Insert(g_clientdocmap, Nothing, [String].Empty, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, connectionStringName As String)
        Dim ClientDocMapId As Integer = 0
        ' Same as the parameterless form, but against the named connection string; the generated
        ' key is discarded.
        Insert(g_clientdocmap, Nothing, connectionStringName, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="ClientDocMapId"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, ByRef ClientDocMapId As Integer)
        ' The new identity value reaches the caller's ClientDocMapId variable through ByRef.
        Insert(g_clientdocmap, Nothing, [String].Empty, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="connectionStringName"></param>
    ''' <param name="ClientDocMapId"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, connectionStringName As String, ByRef ClientDocMapId As Integer)
        Insert(g_clientdocmap, Nothing, connectionStringName, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>
    ''' <param name="ClientDocMapId"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction, ByRef ClientDocMapId As Integer)
        ' Runs inside the caller's transaction, so the full Insert leaves the connection open for
        ' the caller to commit or roll back.
        Insert(g_clientdocmap, transaction, [String].Empty, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction, connectionStringName As String)
        Dim ClientDocMapId As Integer = 0
        ' The caller's transaction and connection name are used, but the generated key is dropped.
        Insert(g_clientdocmap, transaction, connectionStringName, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction)
        Dim ClientDocMapId As Integer = 0
        Insert(g_clientdocmap, transaction, [String].Empty, ClientDocMapId)
    End Sub

    ''' <Summary>
    ''' Insert method of g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>
    ''' <param name="ClientDocMapId"></param>

    Public Shared Sub Insert(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction, connectionStringName As String, ByRef ClientDocMapId As Integer)
        ' Create an instance of database and command object
        Dim database As Database = Nothing
        ' Nothing and an empty string both fall back to the configured default name.
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = Nothing
        ' o_ClientDocMapId is a scratch holder reused for every parameter value below, not the
        ' key; each block overwrites it just before its AddInParameter call.
        Dim o_ClientDocMapId As Object = Nothing

        ' Create the Insert SQL
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into g_ClientDocMap(")

        ' The column order here must match the placeholder order appended below, because values
        ' are paired by position in the VALUES list. ClientDocMapId is absent because the database
        ' supplies it.
        sqlCommand.Append("[GlobalClientId], [Signature], [DocumentTypeId], [DocTypeCategoryId], [DocRefNo], [IssuingAutority], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [ExpiryDate], [IssueDate], [isActive], [passby]")

        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. The same call is used again
        ' when the parameters are added, so the names in the text and in the parameter collection
        ' agree.
        sqlCommand.AppendFormat("{0}", database.BuildParameterName("GlobalClientId"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("Signature"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("DocumentTypeId"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("DocTypeCategoryId"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("DocRefNo"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("IssuingAutority"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("ExpiryDate"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("IssueDate"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("isActive"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("passby"))
        sqlCommand.Append(")")

        ' Batching scope_identity after the insert makes the command return the identity created
        ' by this statement in this scope, which ExecuteScalar reads as the first column of the
        ' first row.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
        ' Each property maps Nothing to DBNull.Value so the column is stored as NULL. Non-null
        ' integers go through unchanged, including Int32.MinValue, which Update instead treats as
        ' a request for NULL.
        If g_clientdocmap.GlobalClientId IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.GlobalClientId
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("GlobalClientId"), DbType.Int32, o_ClientDocMapId)
        If g_clientdocmap.Signature IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.Signature
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        ' Signature is sent as binary, with its byte array passed as is.
        database.AddInParameter(dbCommand, database.BuildParameterName("Signature"), DbType.[Binary], o_ClientDocMapId)
        If g_clientdocmap.DocumentTypeId IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.DocumentTypeId
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("DocumentTypeId"), DbType.Int32, o_ClientDocMapId)
        If g_clientdocmap.DocTypeCategoryId IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.DocTypeCategoryId
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("DocTypeCategoryId"), DbType.Int32, o_ClientDocMapId)
        If g_clientdocmap.DocRefNo IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.DocRefNo
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        ' Strings are stored as given, so an empty string is written as an empty value, not as
        ' NULL.
        database.AddInParameter(dbCommand, database.BuildParameterName("DocRefNo"), DbType.[String], o_ClientDocMapId)
        If g_clientdocmap.IssuingAutority IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.IssuingAutority
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IssuingAutority"), DbType.[String], o_ClientDocMapId)
        If g_clientdocmap.CreatedBy IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.CreatedBy
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, o_ClientDocMapId)
        ' For the date columns, DateTime.MinValue is treated like Nothing and stored as NULL. For
        ' example, a CreatedOn set to 1/1/0001 becomes NULL rather than being sent to the server.
        If g_clientdocmap.CreatedOn IsNot Nothing AndAlso g_clientdocmap.CreatedOn.Value <> DateTime.MinValue Then
            o_ClientDocMapId = g_clientdocmap.CreatedOn
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, o_ClientDocMapId)
        If g_clientdocmap.LastModifiedBy IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.LastModifiedBy
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, o_ClientDocMapId)
        If g_clientdocmap.LastModifiedOn IsNot Nothing AndAlso g_clientdocmap.LastModifiedOn.Value <> DateTime.MinValue Then
            o_ClientDocMapId = g_clientdocmap.LastModifiedOn
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_ClientDocMapId)
        If g_clientdocmap.ExpiryDate IsNot Nothing AndAlso g_clientdocmap.ExpiryDate.Value <> DateTime.MinValue Then
            o_ClientDocMapId = g_clientdocmap.ExpiryDate
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("ExpiryDate"), DbType.DateTime, o_ClientDocMapId)
        If g_clientdocmap.IssueDate IsNot Nothing AndAlso g_clientdocmap.IssueDate.Value <> DateTime.MinValue Then
            o_ClientDocMapId = g_clientdocmap.IssueDate
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IssueDate"), DbType.DateTime, o_ClientDocMapId)
        If g_clientdocmap.isActive IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.isActive
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("isActive"), DbType.[Boolean], o_ClientDocMapId)
        If g_clientdocmap.passby IsNot Nothing Then
            o_ClientDocMapId = g_clientdocmap.passby
        Else
            o_ClientDocMapId = DBNull.Value
        End If
        ' After this line all fourteen placeholders in the text have parameters. Adding or
        ' removing a column means changing the column list, the VALUES list and this sequence
        ' together.
        database.AddInParameter(dbCommand, database.BuildParameterName("passby"), DbType.Int32, o_ClientDocMapId)

        Try
            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value, so CInt narrows it to Integer
                ' before it is written to the ByRef key.
                ClientDocMapId = CInt(database.ExecuteScalar(dbCommand))
            Else
                ' With a transaction, the command runs on the transaction's connection.
                ClientDocMapId = CInt(database.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; with a transaction, the
            ' connection belongs to the caller and must stay open until commit or rollback.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update"

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap) As Integer
        ' Nothing for criteria means the row is matched by g_clientdocmap.ClientDocMapId, with no
        ' transaction and the default connection.
        Return Update(g_clientdocmap, Nothing, Nothing, [String].Empty)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction) As Integer
        Return Update(g_clientdocmap, Nothing, transaction, [String].Empty)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Update(g_clientdocmap, Nothing, transaction, connectionStringName)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="criteria"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, criteria As String) As Integer
        ' A criteria string replaces the key match. It is appended verbatim after WHERE, so every
        ' row it matches receives the same SET values, and the object's ClientDocMapId is ignored.
        Return Update(g_clientdocmap, criteria, Nothing, [String].Empty)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="criteria"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, criteria As String, connectionStringName As String) As Integer
        Return Update(g_clientdocmap, criteria, Nothing, connectionStringName)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, criteria As String, transaction As DbTransaction) As Integer
        Return Update(g_clientdocmap, criteria, transaction, [String].Empty)
    End Function

    ''' <Summary>
    ''' Update method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="g_clientdocmap"></param>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Update(g_clientdocmap As g_ClientDocMap, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Create an instance of database and command object
        Dim database As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = Nothing
        ' Initial value only; on every path that reaches the Return below, it has been overwritten
        ' by the ExecuteNonQuery row count.
        Dim status As Integer = -1
        ' Create the Update SQL
        Dim sqlCommand As New StringBuilder()

        ' The SET list holds only properties that are not Nothing, so Nothing means "leave this
        ' column unchanged". A comma goes before a clause only when something is already written;
        ' with just DocRefNo and isActive set, the list becomes "DocRefNo = @DocRefNo, isActive =
        ' @isActive" on a provider whose prefix is @.
        If g_clientdocmap.GlobalClientId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("GlobalClientId = {0}", database.BuildParameterName("GlobalClientId"))
        End If

        If g_clientdocmap.Signature IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Signature = {0}", database.BuildParameterName("Signature"))
        End If

        If g_clientdocmap.DocumentTypeId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DocumentTypeId = {0}", database.BuildParameterName("DocumentTypeId"))
        End If

        If g_clientdocmap.DocTypeCategoryId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DocTypeCategoryId = {0}", database.BuildParameterName("DocTypeCategoryId"))
        End If

        If g_clientdocmap.DocRefNo IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("DocRefNo = {0}", database.BuildParameterName("DocRefNo"))
        End If

        If g_clientdocmap.IssuingAutority IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IssuingAutority = {0}", database.BuildParameterName("IssuingAutority"))
        End If

        If g_clientdocmap.CreatedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a CreatedOn of DateTime.MinValue still gets a SET clause here; the
        ' parameter block further down turns that value into NULL.
        If g_clientdocmap.CreatedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If g_clientdocmap.LastModifiedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If

        If g_clientdocmap.LastModifiedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        If g_clientdocmap.ExpiryDate IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ExpiryDate = {0}", database.BuildParameterName("ExpiryDate"))
        End If

        If g_clientdocmap.IssueDate IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IssueDate = {0}", database.BuildParameterName("IssueDate"))
        End If

        If g_clientdocmap.isActive IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("isActive = {0}", database.BuildParameterName("isActive"))
        End If

        If g_clientdocmap.passby IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("passby = {0}", database.BuildParameterName("passby"))
        End If


        ' Nothing to update: return 0 without creating a command or touching the database.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the key placeholder is used; its parameter is added further down under
        ' the same test, so the placeholder always has a value.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ClientDocMapId = {0}", database.BuildParameterName("ClientDocMapId"))
        Else
            ' Criteria is raw SQL text inserted as is, so it must be a complete WHERE expression
            ' written in the table's column names.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The UPDATE prefix is inserted last, at position 0, because the SET list had to be built
        ' first to decide whether a statement is needed at all. A key update then reads like
        ' "update g_ClientDocMap set DocRefNo = @DocRefNo  where  ClientDocMapId =
        ' @ClientDocMapId".
        sqlCommand.Insert(0, "update g_ClientDocMap set ")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same Nothing tests as the SET clauses, so each
        ' placeholder gets one parameter and none is extra. Int32.MinValue is a sentinel: a
        ' GlobalClientId holding it writes NULL to the column, while Nothing leaves the column
        ' alone.
        If g_clientdocmap.GlobalClientId IsNot Nothing Then
            If g_clientdocmap.GlobalClientId.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("GlobalClientId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("GlobalClientId"), DbType.Int32, g_clientdocmap.GlobalClientId)
            End If
        End If

        ' Signature, DocRefNo, IssuingAutority and isActive have no sentinel; whatever non-Nothing
        ' value they hold is written as given.
        If g_clientdocmap.Signature IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Signature"), DbType.[Binary], g_clientdocmap.Signature)
        End If

        If g_clientdocmap.DocumentTypeId IsNot Nothing Then
            If g_clientdocmap.DocumentTypeId.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("DocumentTypeId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("DocumentTypeId"), DbType.Int32, g_clientdocmap.DocumentTypeId)
            End If
        End If

        If g_clientdocmap.DocTypeCategoryId IsNot Nothing Then
            If g_clientdocmap.DocTypeCategoryId.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("DocTypeCategoryId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("DocTypeCategoryId"), DbType.Int32, g_clientdocmap.DocTypeCategoryId)
            End If
        End If

        If g_clientdocmap.DocRefNo IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("DocRefNo"), DbType.[String], g_clientdocmap.DocRefNo)
        End If

        If g_clientdocmap.IssuingAutority IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("IssuingAutority"), DbType.[String], g_clientdocmap.IssuingAutority)
        End If

        If g_clientdocmap.CreatedBy IsNot Nothing Then
            If g_clientdocmap.CreatedBy.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, g_clientdocmap.CreatedBy)
            End If
        End If

        ' DateTime.MinValue is the sentinel for the date columns and writes NULL.
        If g_clientdocmap.CreatedOn IsNot Nothing Then
            If g_clientdocmap.CreatedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_clientdocmap.CreatedOn)
            End If
        End If

        If g_clientdocmap.LastModifiedBy IsNot Nothing Then
            If g_clientdocmap.LastModifiedBy.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, g_clientdocmap.LastModifiedBy)
            End If
        End If

        If g_clientdocmap.LastModifiedOn IsNot Nothing Then
            If g_clientdocmap.LastModifiedOn.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_clientdocmap.LastModifiedOn)
            End If
        End If

        If g_clientdocmap.ExpiryDate IsNot Nothing Then
            If g_clientdocmap.ExpiryDate.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("ExpiryDate"), DbType.DateTime, g_clientdocmap.ExpiryDate)
            End If
        End If

        If g_clientdocmap.IssueDate IsNot Nothing Then
            If g_clientdocmap.IssueDate.Value = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("IssueDate"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("IssueDate"), DbType.DateTime, g_clientdocmap.IssueDate)
            End If
        End If

        If g_clientdocmap.isActive IsNot Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("isActive"), DbType.[Boolean], g_clientdocmap.isActive)
        End If

        If g_clientdocmap.passby IsNot Nothing Then
            If g_clientdocmap.passby.Value = [Int32].MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("passby"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("passby"), DbType.Int32, g_clientdocmap.passby)
            End If
        End If

        If [String].IsNullOrEmpty(criteria) Then
            ' Mirrors the WHERE choice above; the key is read from the object only on the key
            ' path.
            database.AddInParameter(dbCommand, database.BuildParameterName("ClientDocMapId"), DbType.Int32, g_clientdocmap.ClientDocMapId)
        End If
        ' Finally Execute the Update SQL

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed, which becomes the
                ' return value; 0 means no row matched.
                status = database.ExecuteNonQuery(dbCommand)
            Else
                status = database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the non-transaction path, as in Insert.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        Return status
    End Function

#End Region

#Region "Delete"

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="g_clientdocmap"></param>

    Public Shared Function Delete(g_clientdocmap As g_ClientDocMap) As Integer
        ' Deletes the single row whose ClientDocMapId matches the object's key.
        Return Delete(g_clientdocmap, Nothing, Nothing, [String].Empty)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>

    Public Shared Function Delete(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction) As Integer
        Return Delete(g_clientdocmap, Nothing, transaction, [String].Empty)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="g_clientdocmap"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Delete(g_clientdocmap As g_ClientDocMap, transaction As DbTransaction, connectionStringName As String) As Integer
        Return Delete(g_clientdocmap, Nothing, transaction, connectionStringName)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="criteria"></param>

    Public Shared Function Delete(criteria As String) As Integer
        ' The criteria-only overloads pass Nothing for the object. They rely on criteria being
        ' non-empty, because an empty criteria makes the full Delete read ClientDocMapId from that
        ' Nothing object.
        Return Delete(Nothing, criteria, Nothing, [String].Empty)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="criteria"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>

    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, [String].Empty)
    End Function

    ''' <Summary>
    ''' Delete method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="g_clientdocmap"></param>
    ''' <param name="criteria"></param>
    ''' <param name="transaction"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Delete(g_clientdocmap As g_ClientDocMap, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        ' Create an instance of database and command object
        Dim database As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = Nothing
        Dim status As Integer = -1
        ' Create the Delete SQL

        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from g_ClientDocMap")
        ' With no criteria, the statement targets one row by key; otherwise criteria is appended
        ' verbatim and may remove any number of rows, or all of them.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ClientDocMapId =  {0}", database.BuildParameterName("ClientDocMapId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
        If [String].IsNullOrEmpty(criteria) Then
            ' On this path g_clientdocmap must not be Nothing, since its key fills the
            ' placeholder.
            database.AddInParameter(dbCommand, database.BuildParameterName("ClientDocMapId"), DbType.Int32, g_clientdocmap.ClientDocMapId)
        End If
        ' Finally Execute the Delete SQL

        Try
            If transaction Is Nothing Then
                ' Returns the count of rows deleted, which is 0 if nothing matched.
                status = database.ExecuteNonQuery(dbCommand)
            Else
                status = database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

        Return status
    End Function

#End Region

#Region "Retrieve"

    ''' <Summary>
    ''' Retrieve method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="criteria"></param>
    ''' <param name="connectionStringName"></param>

    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_ClientDocMap)
        ' Create the custom sql based on user defined criteria
        Dim sqlCommand As String = "select * from g_ClientDocMap"
        ' Criteria, if given, is concatenated as raw WHERE text; an empty or Nothing criteria
        ' returns every row of the table.
        If Not [String].IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If

        ' Create an instance of database and command object
        Dim database As Database = Nothing
        If [String].IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The query text runs directly. BuildList consumes the whole reader inside the Try, so
            ' all rows are materialised before the Finally closes it.
            dataReader = database.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally releases the reader on both success and failure, and the IsClosed
            ' check avoids closing it twice.
            If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <Summary>
    ''' Retrieve method for g_ClientDocMap
    ''' </Summary>

    Public Shared Function Retrieve() As List(Of g_ClientDocMap)
        ' Every row, from the default connection.
        Return Retrieve([String].Empty, [String].Empty)
    End Function

    ''' <Summary>
    ''' Retrieve method for g_ClientDocMap
    ''' </Summary>
    ''' <param name="criteria"></param>

    Public Shared Function Retrieve(criteria As String) As List(Of g_ClientDocMap)
        ' An empty connection name selects the configured default.
        Return Retrieve(criteria, [String].Empty)
    End Function

    ''' <Summary>
    ''' Retrieve By Key method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="clientdocmapid"></param>
    ''' <param name="connectionStringName"></param>
    Public Shared Function RetrieveByKey(clientdocmapid As Integer, connectionStringName As String) As g_ClientDocMap

        ' The integer key is formatted into a criteria string; for example, 42 gives "select *
        ' from g_ClientDocMap where ClientDocMapId = 42". Since the key is an Integer, only digits
        ' and a sign reach the SQL.
        Dim g_clientdocmapList As List(Of g_ClientDocMap) = Retrieve(String.Format("ClientDocMapId = {0}", clientdocmapid), connectionStringName)
        ' No match returns Nothing; if several rows matched, only the first one returned is used.
        If g_clientdocmapList.Count = 0 Then
            Return Nothing
        Else
            Return g_clientdocmapList(0)
        End If
    End Function

    ''' <Summary>
    ''' Retrieve By Key method for g_ClientDocMap
    ''' </Summary>

    ''' <param name="clientdocmapid"></param>
    Public Shared Function RetrieveByKey(clientdocmapid As Integer) As g_ClientDocMap

        Return RetrieveByKey(clientdocmapid, [String].Empty)
    End Function

    ''' <summary>
    ''' Reads row by row into new objects, looking up columns by name, so each of these column names
    ''' must be present in the result. A DBNull column leaves the property at its default, which for
    ''' the nullable properties is Nothing.
    ''' </summary>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of g_ClientDocMap)
        Dim g_clientdocmapList As New List(Of g_ClientDocMap)()
        While dataReader.Read()
            Dim g_clientdocmap As New g_ClientDocMap()


            If Not IsDBNull(dataReader("ClientDocMapId")) Then
                ' The key is set only when present, so objects from this method carry the value
                ' that the Update and Delete key paths read.
                g_clientdocmap.ClientDocMapId = CInt(dataReader("ClientDocMapId"))
            End If
            If Not IsDBNull(dataReader("GlobalClientId")) Then
                g_clientdocmap.GlobalClientId = CInt(dataReader("GlobalClientId"))
            End If
            If Not IsDBNull(dataReader("Signature")) Then
                ' Binary columns arrive as Byte arrays and are cast directly.
                g_clientdocmap.Signature = DirectCast(dataReader("Signature"), Byte())
            End If
            If Not IsDBNull(dataReader("DocumentTypeId")) Then
                g_clientdocmap.DocumentTypeId = CInt(dataReader("DocumentTypeId"))
            End If
            If Not IsDBNull(dataReader("DocTypeCategoryId")) Then
                g_clientdocmap.DocTypeCategoryId = CInt(dataReader("DocTypeCategoryId"))
            End If
            If Not IsDBNull(dataReader("DocRefNo")) Then
                g_clientdocmap.DocRefNo = CStr(dataReader("DocRefNo"))
            End If
            If Not IsDBNull(dataReader("IssuingAutority")) Then
                g_clientdocmap.IssuingAutority = CStr(dataReader("IssuingAutority"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                g_clientdocmap.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                ' CDate converts the provider's date value. A NULL date stays Nothing, so passing
                ' the object to Update leaves that column untouched.
                g_clientdocmap.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                g_clientdocmap.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                g_clientdocmap.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("ExpiryDate")) Then
                g_clientdocmap.ExpiryDate = CDate(dataReader("ExpiryDate"))
            End If
            If Not IsDBNull(dataReader("IssueDate")) Then
                g_clientdocmap.IssueDate = CDate(dataReader("IssueDate"))
            End If
            If Not IsDBNull(dataReader("isActive")) Then
                g_clientdocmap.isActive = CBool(dataReader("isActive"))
            End If
            If Not IsDBNull(dataReader("passby")) Then
                g_clientdocmap.passby = CInt(dataReader("passby"))
            End If
            ' One object per row, added in the reader's order; with no ORDER BY in the query, the
            ' server decides that order.
            g_clientdocmapList.Add(g_clientdocmap)
        End While

        Return g_clientdocmapList
    End Function

    ''' <summary>
    ''' Maps a DataTable back to objects by reflection, matching each public property of
    ''' g_ClientDocMap to a column of the same name. Every property must have a column, and each
    ''' non-null cell must be assignable to its property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_ClientDocMap)
        ' An empty table yields Nothing rather than an empty list, so callers must test for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim g_clientdocmapList As New List(Of g_ClientDocMap)()
        Dim g_clientdocmap As New g_ClientDocMap()
        ' Properties are read once from a template instance and reused for every row; the template
        ' variable is then replaced by a fresh object per row.
        Dim properties As PropertyInfo() = g_clientdocmap.[GetType]().GetProperties()
        Dim row As DataRow
        Dim i As Integer = 0
        While i < dt.Rows.Count
            row = dt.Rows(i)
            g_clientdocmap = New g_ClientDocMap()

            For Each [property] As PropertyInfo In properties
                ' DBNull cells become Nothing, which for the Nullable properties means no value.
                If row([property].Name) Is DBNull.Value Then
                    [property].SetValue(g_clientdocmap, Nothing, Nothing)
                Else
                    [property].SetValue(g_clientdocmap, row([property].Name), Nothing)
                End If
            Next
            g_clientdocmapList.Add(g_clientdocmap)
            i += 1
        End While
        g_clientdocmap = Nothing
        properties = Nothing

        Return g_clientdocmapList
    End Function

    Public Shared Function ToDataTable(g_clientdocmapList As List(Of g_ClientDocMap)) As DataTable
        ' An empty list yields Nothing, not an empty table.
        If g_clientdocmapList.Count = 0 Then
            Return Nothing
        End If

        ' Columns are taken from the runtime type of the first item, so every item is expected to
        ' share that type's properties.
        Dim properties As PropertyInfo() = g_clientdocmapList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()

        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As PropertyInfo = properties(i)
            ' DataColumn cannot take a Nullable type, so generic property types are reduced to
            ' their type argument by string handling. Nullable(Of Integer) prints as
            ' "System.Nullable`1[System.Int32]"; the text from "[" is "[System.Int32]", and
            ' stripping the brackets leaves "System.Int32". That name is then resolved by
            ' Type.GetType without throwing and ignoring case.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic types such as String and Byte() are used directly as column types.
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        Dim row As DataRow
        Dim g_clientdocmap As g_ClientDocMap
        i = 0
        While i < g_clientdocmapList.Count
            g_clientdocmap = g_clientdocmapList(i)
            row = dt.NewRow()
            For Each [property] As PropertyInfo In properties
                ' Nothing becomes DBNull.Value, the DataTable's marker for a missing cell; other
                ' values are copied as the getter returns them.
                If [property].GetValue(g_clientdocmap, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(g_clientdocmap, Nothing)
                End If
            Next
            ' Rows are added in list order, one per item, with a cell for each property.
            dt.Rows.Add(row)
            i += 1
        End While
        row = Nothing
        properties = Nothing

        Return dt
    End Function

#End Region

End Class

End Namespace
