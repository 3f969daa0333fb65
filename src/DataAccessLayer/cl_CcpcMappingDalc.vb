#Region "Namespace"
Option Strict On
Option Explicit On
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Reflection
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data access for the cl_CcpcMapping table. Every public method chooses a database from
    ''' a connection string name and builds parameterised SQL text. It runs that text on its own or
    ''' inside a caller's transaction, and maps rows to Model.cl_CcpcMapping objects.
    ''' </summary>
    Public Class cl_CcpcMappingDalc

#Region "Public Methods"

        ''' <summary>
        ''' These overloads, down to the full Insert, only fill in defaults. They pass a Nothing
        ''' transaction and an empty connection string name, which means the configured default.
        ''' Where the caller gives no ByRef variable, they pass a literal 0 that receives the new
        ''' identity and then discards it.
        ''' </summary>
        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping)
            Insert(cl_ccpcmapping, Nothing, String.Empty, 0)
        End Sub

        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal connectionStringName As String)
            Insert(cl_ccpcmapping, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' Passing the caller's variable ByRef lets the full overload write the generated
        ''' CcpcMappingId back into it.
        ''' </summary>
        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByRef CcpcMappingId As Integer)
            Insert(cl_ccpcmapping, Nothing, String.Empty, CcpcMappingId)
        End Sub

        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal connectionStringName As String, ByRef CcpcMappingId As Integer)
            Insert(cl_ccpcmapping, Nothing, connectionStringName, CcpcMappingId)
        End Sub

        ''' <summary>
        ''' Transaction overloads run the insert on the caller's transaction and leave its
        ''' connection open for later commands in the same unit of work.
        ''' </summary>
        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction, ByRef CcpcMappingId As Integer)
            Insert(cl_ccpcmapping, transaction, String.Empty, CcpcMappingId)
        End Sub

        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Insert(cl_ccpcmapping, transaction, connectionStringName, 0)
        End Sub

        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction)
            Insert(cl_ccpcmapping, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' The identity key column is left out of the column list, so the database assigns it and
        ''' the trailing select returns it. Nullable properties without a value, and dates equal to
        ''' DateTime.MinValue, are sent as DBNull. An Integer.MinValue id is sent unchanged here,
        ''' unlike in Update.
        ''' </summary>
        Public Shared Sub Insert(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef CcpcMappingId As Integer)
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
            ' Delete and Retrieve repeat the same selection.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New System.Text.StringBuilder
            ' Column names and parameter placeholders are appended in the same order, so the six
            ' values line up with their columns in the VALUES list.
            sqlCommand.Append("insert into cl_CcpcMapping(")
            sqlCommand.Append("[CcpcOrgElementId], [OrgElementId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, and the same call builds
            ' the names passed to AddInParameter, so each placeholder and its parameter match.
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("CcpcOrgElementId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' scope_identity() returns the identity generated in the same scope, so ExecuteScalar
            ' yields this row's key rather than one produced by a trigger or another session.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

            ' One Object variable is reused for every parameter; each branch assigns it before
            ' AddInParameter, so no value carries over from the previous column.
            Dim parameterValue As Object
            If cl_ccpcmapping.CcpcOrgElementId.HasValue Then
                parameterValue = (cl_ccpcmapping.CcpcOrgElementId)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CcpcOrgElementId"), DbType.Int32, parameterValue)

            If cl_ccpcmapping.OrgElementId.HasValue Then
                parameterValue = (cl_ccpcmapping.OrgElementId)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)

            If cl_ccpcmapping.CreatedBy.HasValue Then
                parameterValue = (cl_ccpcmapping.CreatedBy)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

            ' Treating DateTime.MinValue as missing keeps the default date out of the column; a
            ' CreatedOn left as New DateTime() is stored as NULL.
            If cl_ccpcmapping.CreatedOn.HasValue AndAlso cl_ccpcmapping.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = (cl_ccpcmapping.CreatedOn)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

            If cl_ccpcmapping.LastModifiedBy.HasValue Then
                parameterValue = (cl_ccpcmapping.LastModifiedBy)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

            ' LastModifiedOn follows the same rule as CreatedOn: no value or DateTime.MinValue is
            ' stored as NULL.
            If cl_ccpcmapping.LastModifiedOn.HasValue AndAlso cl_ccpcmapping.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = (cl_ccpcmapping.LastModifiedOn)
            Else
                parameterValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the scope_identity value, a decimal on SQL Server, and
                    ' CInt narrows it to the Integer key. If the insert throws, CcpcMappingId
                    ' keeps its previous value.
                    CcpcMappingId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CcpcMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only a call made without a transaction closes the connection; with a transaction
                ' the connection belongs to the caller, who commits or rolls back and closes it.
                ' The checks let this run whether or not the call left a connection attached and
                ' open.
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Overloads without criteria update by primary key: a Nothing criteria makes the full
        ''' Update match on the entity's CcpcMappingId.
        ''' </summary>
        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping) As Integer
            Return Update(cl_ccpcmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(cl_ccpcmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(cl_ccpcmapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria overloads replace the key match with the caller's WHERE text, so every matching
        ''' row receives the same SET values.
        ''' </summary>
        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal criteria As String) As Integer
            Return Update(cl_ccpcmapping, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(cl_ccpcmapping, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Update(cl_ccpcmapping, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Only properties with a value appear in the SET list. Nothing means leave the column as
        ''' it is, while Integer.MinValue or DateTime.MinValue means set it to NULL. Returns the
        ''' affected row count, or 0 without touching the database when no property is set.
        ''' </summary>
        Public Shared Function Update(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim result As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand

            Dim sqlCommand As New System.Text.StringBuilder

            ' Each block adds a comma only when the builder already holds text, so the list never
            ' starts with one. With only OrgElementId and LastModifiedBy set, the text becomes
            ' "OrgElementId = p1, LastModifiedBy = p2", where p1 and p2 are the provider's
            ' parameter names.
            If cl_ccpcmapping.CcpcOrgElementId.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CcpcOrgElementId = {0}", db.BuildParameterName("CcpcOrgElementId"))
            End If

            If cl_ccpcmapping.OrgElementId.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
            End If

            If cl_ccpcmapping.CreatedBy.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If cl_ccpcmapping.CreatedOn.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If cl_ccpcmapping.LastModifiedBy.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If cl_ccpcmapping.LastModifiedOn.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString)) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' This check runs before any WHERE text is added, so an empty builder means no
            ' property was set. Going on would produce "update cl_CcpcMapping set  where ...",
            ' which the database rejects.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' With no criteria the row is matched by the entity's CcpcMappingId, which is never
            ' part of the SET list. With criteria the text is inserted verbatim, so it may match
            ' many rows, and the return value counts them all.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  CcpcMappingId = {0}", db.BuildParameterName("CcpcMappingId"))

            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The statement prefix is inserted last because the emptiness test above needs the
            ' builder to hold only the SET list.
            sqlCommand.Insert(0, "update cl_CcpcMapping set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
            ' These blocks repeat the HasValue tests used for the SET list, so exactly the
            ' placeholders present in the SQL receive a parameter.
            If cl_ccpcmapping.CcpcOrgElementId.HasValue Then
                ' Integer.MinValue is the marker for writing NULL, because Nothing already means
                ' skip this column.
                If cl_ccpcmapping.CcpcOrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CcpcOrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CcpcOrgElementId"), DbType.Int32, cl_ccpcmapping.CcpcOrgElementId)
                End If
            End If

            If cl_ccpcmapping.OrgElementId.HasValue Then
                If cl_ccpcmapping.OrgElementId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, cl_ccpcmapping.OrgElementId)
                End If
            End If

            If cl_ccpcmapping.CreatedBy.HasValue Then
                If cl_ccpcmapping.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, cl_ccpcmapping.CreatedBy)
                End If
            End If

            ' A CreatedOn equal to DateTime.MinValue writes NULL, matching how Insert treats that
            ' date.
            If cl_ccpcmapping.CreatedOn.HasValue Then
                If cl_ccpcmapping.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, cl_ccpcmapping.CreatedOn)
                End If
            End If

            If cl_ccpcmapping.LastModifiedBy.HasValue Then
                If cl_ccpcmapping.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, cl_ccpcmapping.LastModifiedBy)
                End If
            End If

            If cl_ccpcmapping.LastModifiedOn.HasValue Then
                If cl_ccpcmapping.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, cl_ccpcmapping.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is bound only when the key WHERE clause was built; with
                ' criteria, no placeholder for it exists.
                db.AddInParameter(dbCommand, db.BuildParameterName("CcpcMappingId"), DbType.Int32, cl_ccpcmapping.CcpcMappingId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the number of rows the UPDATE changed, which is 0 if
                    ' the key or criteria matched nothing.
                    result = db.ExecuteNonQuery(dbCommand)
                Else
                    result = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Entity overloads delete by CcpcMappingId. Criteria overloads pass Nothing for the
        ''' entity, which the full Delete reads only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal cl_ccpcmapping As Model.cl_CcpcMapping) As Integer
            Return Delete(cl_ccpcmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(cl_ccpcmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(cl_ccpcmapping, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes by key when criteria is empty, otherwise by the caller's WHERE text, and returns
        ''' the affected row count.
        ''' </summary>
        Public Shared Function Delete(ByVal cl_ccpcmapping As Model.cl_CcpcMapping, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As System.Data.Common.DbCommand
            Dim sqlCommand As New System.Text.StringBuilder
            sqlCommand.AppendFormat("delete from cl_CcpcMapping")
            ' Without criteria the entity must be supplied, because its CcpcMappingId is read to
            ' bind the key parameter.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where CcpcMappingId =  {0}", db.BuildParameterName("CcpcMappingId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CcpcMappingId"), DbType.Int32, cl_ccpcmapping.CcpcMappingId)
            End If

            ' A Return inside Try still runs the Finally block, so a connection opened without a
            ' transaction is closed after the count is obtained.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Criteria is raw SQL appended after " where ", and empty criteria selects every row.
        ''' Because of select *, BuildList reads columns by name, not by position.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.cl_CcpcMapping)
            Dim sql As String = "select * from cl_CcpcMapping"
            If Not String.IsNullOrEmpty(criteria) Then
                sql = [String].Concat(sql, " where ", criteria)
            End If
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As System.Data.Common.DbDataReader = Nothing
            Try
                ' BuildList consumes the whole reader before the Finally block closes it, so the
                ' returned list does not depend on the open reader.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), System.Data.Common.DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' The parameterless Retrieve returns every row using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of Model.cl_CcpcMapping)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Model.cl_CcpcMapping)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the integer key into a criteria string and reuses Retrieve; key 42 becomes the
        ''' WHERE text "CcpcMappingId = 42". Returns Nothing when no row matches, otherwise the
        ''' first row.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal ccpcmappingid As Integer, ByVal connectionStringName As String) As Model.cl_CcpcMapping
            Dim cl_ccpcmappingList As List(Of Model.cl_CcpcMapping)
            cl_ccpcmappingList = Retrieve(String.Format("CcpcMappingId = {0}", ccpcmappingid), connectionStringName)
            If cl_ccpcmappingList.Count = 0 Then
                Return Nothing
            End If
            Return cl_ccpcmappingList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal ccpcmappingid As Integer) As Model.cl_CcpcMapping
            Return RetrieveByKey(ccpcmappingid, String.Empty)
        End Function

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Builds one new model per row, and a DBNull column leaves the matching property as
        ''' Nothing. AccountId is not read, so it stays Nothing on every retrieved object.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As System.Data.Common.DbDataReader) As List(Of Model.cl_CcpcMapping)
            Dim cl_ccpcmappingList As New List(Of Model.cl_CcpcMapping)
            While dataReader.Read()
                Dim cl_ccpcmapping As Model.cl_CcpcMapping = New Model.cl_CcpcMapping()
                ' Each column is looked up by name and cast directly, so the stored types must
                ' convert to Integer and DateTime for these casts to succeed.
                If Not IsDBNull(dataReader("CcpcMappingId")) Then
                    cl_ccpcmapping.CcpcMappingId = CType((dataReader("CcpcMappingId")), Integer)
                End If
                If Not IsDBNull(dataReader("CcpcOrgElementId")) Then
                    cl_ccpcmapping.CcpcOrgElementId = CType((dataReader("CcpcOrgElementId")), Integer)
                End If
                If Not IsDBNull(dataReader("OrgElementId")) Then
                    cl_ccpcmapping.OrgElementId = CType((dataReader("OrgElementId")), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    cl_ccpcmapping.CreatedBy = CType((dataReader("CreatedBy")), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    cl_ccpcmapping.CreatedOn = CType((dataReader("CreatedOn")), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    cl_ccpcmapping.LastModifiedBy = CType((dataReader("LastModifiedBy")), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    cl_ccpcmapping.LastModifiedOn = CType((dataReader("LastModifiedOn")), DateTime)
                End If
                cl_ccpcmappingList.Add(cl_ccpcmapping)
            End While
            Return cl_ccpcmappingList
        End Function

#End Region

#Region "Code to Convert DataTable To List Of Objects & List Of Objects To DataTable"

        ''' <summary>
        ''' Maps rows to objects by reflection, filling each public property from the column with
        ''' the same name. The table therefore needs a column for every property of the model,
        ''' including AccountId. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.cl_CcpcMapping)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim cl_ccpcmappingList As List(Of Model.cl_CcpcMapping) = New List(Of Model.cl_CcpcMapping)
                Dim cl_ccpcmapping As Model.cl_CcpcMapping = New Model.cl_CcpcMapping
                Dim dr As DataRow
                ' Properties are read once from a throwaway instance and reused for every row; a
                ' fresh object is created per row, so rows never share an instance.
                Dim properties() As PropertyInfo = cl_ccpcmapping.GetType().GetProperties()
                For rowCount As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(rowCount)
                    cl_ccpcmapping = New Model.cl_CcpcMapping
                    For Each [property] As PropertyInfo In properties
                        ' DBNull becomes Nothing, which the Nullable properties accept. Other
                        ' values are assigned as they are boxed, so each column's type must match
                        ' the property's underlying type.
                        If dr([property].Name) Is DBNull.Value Then
                            [property].SetValue(cl_ccpcmapping, Nothing, Nothing)
                        Else
                            [property].SetValue(cl_ccpcmapping, dr([property].Name), Nothing)
                        End If
                    Next
                    cl_ccpcmappingList.Add(cl_ccpcmapping)
                Next
                cl_ccpcmapping = Nothing
                properties = Nothing
                Return cl_ccpcmappingList
            End If
        End Function

        ''' <summary>
        ''' Builds a table whose columns mirror the public properties, then adds one row per item;
        ''' an empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal cl_ccpcmappingList As List(Of Model.cl_CcpcMapping)) As DataTable
            If cl_ccpcmappingList.Count = 0 Then
                Return Nothing
            Else
                ' The column set comes from the runtime type of the first item, and every later
                ' item is read through the same PropertyInfo objects.
                Dim properties() As PropertyInfo = cl_ccpcmappingList.Item(0).GetType().GetProperties()
                Dim dt As DataTable = New DataTable
                For Each [property] As PropertyInfo In properties
                    ' DataColumn cannot hold Nullable(Of T), so the underlying type is taken from
                    ' the type name. "System.Nullable`1[System.Int32]" is cut from "[" and its
                    ' brackets stripped to "System.Int32", then Type.GetType resolves it without
                    ' throwing and ignoring case.
                    If [property].PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn([property].Name, Type.GetType(([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                Next
                Dim newRow As DataRow
                Dim cl_ccpcmapping As Model.cl_CcpcMapping
                Dim count As Integer = 0
                ' Rows are added in list order, so row i of the table corresponds to item i of the
                ' list.
                While count < cl_ccpcmappingList.Count
                    cl_ccpcmapping = cl_ccpcmappingList.Item(count)
                    newRow = dt.NewRow
                    For Each [property] As PropertyInfo In properties
                        ' Nothing property values, such as an unset Nullable, are stored as
                        ' DBNull, the DataTable's marker for a missing value.
                        If [property].GetValue(cl_ccpcmapping, Nothing) Is Nothing Then
                            newRow.Item([property].Name) = DBNull.Value
                        Else
                            newRow.Item([property].Name) = [property].GetValue(cl_ccpcmapping, Nothing)
                        End If
                    Next
                    dt.Rows.Add(newRow)
                    count += 1
                End While
                newRow = Nothing
                properties = Nothing
                Return dt
            End If
        End Function

#End Region

    End Class 'cl_CcpcMappingDalc

End Namespace 'Pelravia.Bank.DataAccessLayer
