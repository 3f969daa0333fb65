#Region "Namespaces."

Imports Pelravia.Bank.Model
Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common


Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the b_GLContraHeadMapping table as b_GLContraHeadMapping objects
''' through Enterprise Library Database objects. Each Database comes from a named connection string
''' or, when that name is empty, from ConfigManager.ConnectionStringName. Insert, Update and Delete
''' each have thin overloads that fill in defaults and forward to one full version, which builds
''' parameterised SQL text, binds property values and runs the command either on its own or inside
''' the caller's DbTransaction. When no transaction is given, the full versions close any connection
''' still open on the command in Finally; with a transaction, the connection is left to the caller.
''' Retrieve reads rows into objects through BuildList, RetrieveByKey is a filtered Retrieve, and
''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflection over the
''' model's public properties.
''' </summary>
Public Class b_GLContraHeadMappingDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Overloads without a ByRef id pass a local zero that receives the new identity, which is then
    ''' discarded. Nothing as the transaction and String.Empty as the name select a standalone run
    ''' on the default connection string.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping)
        Dim GLContraHeadMappingId As Int32 = 0
        Insert(b_glcontraheadmapping, Nothing, String.Empty, GLContraHeadMappingId)
    End Sub

    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal connectionStringName As String)
        Dim GLContraHeadMappingId As Int32 = 0
        Insert(b_glcontraheadmapping, Nothing, connectionStringName, GLContraHeadMappingId)
    End Sub
    ''' <summary>
    ''' Overloads taking ByRef GLContraHeadMappingId hand the caller's variable straight through, so
    ''' after the call it holds the identity of the newly inserted row.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByRef GLContraHeadMappingId As Int32)
        Insert(b_glcontraheadmapping, Nothing, String.Empty, GLContraHeadMappingId)
    End Sub

    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal connectionStringName As String, ByRef GLContraHeadMappingId As Int32)
        Insert(b_glcontraheadmapping, Nothing, connectionStringName, GLContraHeadMappingId)
    End Sub

    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction, ByRef GLContraHeadMappingId As Int32)
        Insert(b_glcontraheadmapping, transaction, String.Empty, GLContraHeadMappingId)
    End Sub

    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim GLContraHeadMappingId As Int32 = 0
        Insert(b_glcontraheadmapping, transaction, connectionStringName, GLContraHeadMappingId)
    End Sub

    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction)
        Dim GLContraHeadMappingId As Int32 = 0
        Insert(b_glcontraheadmapping, transaction, String.Empty, GLContraHeadMappingId)
    End Sub

    ''' <summary>
    ''' Every column except GLContraHeadMappingId is written, and the database-generated id comes
    ''' back through the ByRef argument. A property that is Nothing is stored as NULL rather than
    ''' skipped, unlike in Update.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GLContraHeadMappingId As Int32)
        Dim db As Database
        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName, which is why
        ' the shorter overloads pass String.Empty to request the default database.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim prameterValue As Object

        Dim sqlQuery As New StringBuilder

        ' GLContraHeadMappingId is left out of the column list because the database assigns it;
        ' its value is read back through the trailing select.
        sqlQuery.Append("insert into b_GLContraHeadMapping(")
        sqlQuery.Append("[AccountHeadId], [TransactionDescriptionId], [MappedAccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's prefix; on SQL Server "AccountHeadId" becomes
        ' "@AccountHeadId". The same call is repeated when each parameter is added, so placeholder
        ' and parameter names always match.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TransactionDescriptionId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("MappedAccountHeadId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' The appended select makes the batch return the identity created in this scope, so
        ' ExecuteScalar's single result is the new row's id and not one produced elsewhere, such
        ' as by a trigger.
        sqlQuery.Append(" select scope_identity()")


        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())


        ' Each Nothing property is bound as DBNull.Value so the column receives NULL. Parameters
        ' are matched by name, so their order does not matter.
        If b_glcontraheadmapping.AccountHeadId IsNot Nothing Then
            prameterValue = b_glcontraheadmapping.AccountHeadId
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, prameterValue)
        If b_glcontraheadmapping.TransactionDescriptionId IsNot Nothing Then
            prameterValue = b_glcontraheadmapping.TransactionDescriptionId
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, prameterValue)
        If b_glcontraheadmapping.MappedAccountHeadId IsNot Nothing Then
            prameterValue = b_glcontraheadmapping.MappedAccountHeadId
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, prameterValue)
        If b_glcontraheadmapping.CreatedBy IsNot Nothing Then
            prameterValue = b_glcontraheadmapping.CreatedBy
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, prameterValue)
        ' For dates, DateTime.MinValue is treated as unset as well and stored as NULL. That value
        ' lies below the lowest date SQL Server's datetime type can hold.
        If b_glcontraheadmapping.CreatedOn IsNot Nothing AndAlso b_glcontraheadmapping.CreatedOn.Value <> DateTime.MinValue Then
            prameterValue = b_glcontraheadmapping.CreatedOn
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, prameterValue)
        If b_glcontraheadmapping.LastModifiedBy IsNot Nothing Then
            prameterValue = b_glcontraheadmapping.LastModifiedBy
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, prameterValue)
        If b_glcontraheadmapping.LastModifiedOn IsNot Nothing AndAlso b_glcontraheadmapping.LastModifiedOn.Value <> DateTime.MinValue Then
            prameterValue = b_glcontraheadmapping.LastModifiedOn
        Else
            prameterValue = DBNull.Value
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, prameterValue)

        Try
            ' With no transaction, ExecuteScalar runs on a connection the Database opens itself.
            ' With one, the insert runs on the transaction's connection and commits or rolls back
            ' with the caller's other work.
            If (transaction Is Nothing) Then
                ' scope_identity() returns a numeric value, not an Int32, so CInt narrows it to
                ' the id type.
                GLContraHeadMappingId = CInt(db.ExecuteScalar(dbCommand))
            Else
                GLContraHeadMappingId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it; a transaction's connection
            ' has to stay open so the caller can still commit or roll back.
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub
#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overloads without criteria update the row whose GLContraHeadMappingId equals the object's
    ''' own id. Those with criteria apply the same SET list to every row the criteria text matches.
    ''' </summary>
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping) As Integer
        Return Update(b_glcontraheadmapping, Nothing, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction) As Integer
        Return Update(b_glcontraheadmapping, Nothing, transaction, String.Empty)
    End Function
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_glcontraheadmapping, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal criteria As String) As Integer
        Return Update(b_glcontraheadmapping, criteria, Nothing, String.Empty)
    End Function
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_glcontraheadmapping, criteria, Nothing, connectionStringName)
    End Function
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_glcontraheadmapping, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' The SET list is built only from properties that are not Nothing, so Nothing means "leave
    ''' this column unchanged" rather than "set NULL". Returns the number of rows affected, or 0
    ''' when there was nothing to set.
    ''' </summary>
    Public Shared Function Update(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder
        If b_glcontraheadmapping.AccountHeadId IsNot Nothing Then
            ' A comma goes before every assignment except the first, judged by whether the builder
            ' already holds text. With only AccountHeadId and CreatedBy set, the result is
            ' "AccountHeadId = @AccountHeadId, CreatedBy = @CreatedBy".
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If b_glcontraheadmapping.TransactionDescriptionId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("TransactionDescriptionId = {0}", db.BuildParameterName("TransactionDescriptionId"))
        End If
        If b_glcontraheadmapping.MappedAccountHeadId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("MappedAccountHeadId = {0}", db.BuildParameterName("MappedAccountHeadId"))
        End If
        If b_glcontraheadmapping.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_glcontraheadmapping.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_glcontraheadmapping.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_glcontraheadmapping.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to assign. The method returns 0 without
        ' touching the database, the same count as an update that matched no rows.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is picked by its id parameter. Otherwise the criteria text is
        ' placed after "where" exactly as given and must be valid SQL for this table.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  GLContraHeadMappingId = {0}", db.BuildParameterName("GLContraHeadMappingId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set " prefix is inserted at position 0 only after the emptiness check,
        ' because that check relies on the builder holding just the assignments.
        sqlQuery.Insert(0, "update b_GLContraHeadMapping set ")
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
        ' Parameters are added under exactly the same Nothing tests as the SET list, so every
        ' placeholder gets a value. Integer.MinValue works as an explicit "set NULL" marker:
        ' AccountHeadId = Integer.MinValue yields AccountHeadId = NULL, while Nothing leaves the
        ' column as it is.
        If b_glcontraheadmapping.AccountHeadId IsNot Nothing Then
            If b_glcontraheadmapping.AccountHeadId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_glcontraheadmapping.AccountHeadId)
            End If
        End If
        If b_glcontraheadmapping.TransactionDescriptionId IsNot Nothing Then
            If b_glcontraheadmapping.TransactionDescriptionId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDescriptionId"), DbType.Int32, b_glcontraheadmapping.TransactionDescriptionId)
            End If
        End If
        If b_glcontraheadmapping.MappedAccountHeadId IsNot Nothing Then
            If b_glcontraheadmapping.MappedAccountHeadId = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("MappedAccountHeadId"), DbType.Int32, b_glcontraheadmapping.MappedAccountHeadId)
            End If
        End If
        If b_glcontraheadmapping.CreatedBy IsNot Nothing Then
            If b_glcontraheadmapping.CreatedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_glcontraheadmapping.CreatedBy)
            End If
        End If
        ' Date.MinValue plays the same role for date columns: a CreatedOn of Date.MinValue writes
        ' NULL, while Nothing leaves the stored date unchanged.
        If b_glcontraheadmapping.CreatedOn IsNot Nothing Then
            If b_glcontraheadmapping.CreatedOn = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_glcontraheadmapping.CreatedOn)
            End If
        End If
        If b_glcontraheadmapping.LastModifiedBy IsNot Nothing Then
            If b_glcontraheadmapping.LastModifiedBy = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_glcontraheadmapping.LastModifiedBy)
            End If
        End If
        If b_glcontraheadmapping.LastModifiedOn IsNot Nothing Then
            If b_glcontraheadmapping.LastModifiedOn = Date.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_glcontraheadmapping.LastModifiedOn)
            End If
        End If

        ' The id parameter is needed only when the default where clause was built. Custom criteria
        ' do not reference it, so the object's id is ignored in that case.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GLContraHeadMappingId"), DbType.Int32, b_glcontraheadmapping.GLContraHeadMappingId)
        End If

        Dim returnValue As Int32

        ' The transaction choice works as in Insert, and the Finally block closes only a
        ' connection this method opened itself.
        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

        ' returnValue is the rows-affected count from ExecuteNonQuery. With the default where
        ' clause it is 1 when the id exists and 0 otherwise.
        Return returnValue
    End Function

#End Region


#Region "Delete Methods"


    ''' <summary>
    ''' Object-based overloads delete by the object's GLContraHeadMappingId. Criteria-based
    ''' overloads pass Nothing for the object and delete every row the text matches.
    ''' </summary>
    Public Shared Function Delete(ByVal b_glcontraheadmapping As b_GLContraHeadMapping) As Int32
        Return Delete(b_glcontraheadmapping, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction) As Int32
        Return Delete(b_glcontraheadmapping, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Return Delete(b_glcontraheadmapping, Nothing, transaction, connectionStringName)
    End Function
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Only one source selects the rows. With empty criteria, the object's id is read, so the
    ''' object must not be Nothing. With criteria, the object is not used at all.
    ''' </summary>
    Public Shared Function Delete(ByVal b_glcontraheadmapping As b_GLContraHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendFormat("delete from b_GLContraHeadMapping")

        If String.IsNullOrEmpty(criteria) Then
            ' The default clause deletes at most one row, the one whose id equals the parameter
            ' bound below.
            sqlQuery.AppendFormat(" where GLContraHeadMappingId =  {0}", db.BuildParameterName("GLContraHeadMappingId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If


        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' The id parameter is bound under the same condition that produced its placeholder,
        ' keeping the SQL text and the parameters in step.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("GLContraHeadMappingId"), DbType.Int32, b_glcontraheadmapping.GLContraHeadMappingId)
        End If



        ' Returning from inside Try still runs Finally, so the count is taken before the
        ' connection is closed.
        Try
            If (transaction Is Nothing) Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region


#Region "Select Methods"

    ''' <summary>
    ''' Builds "select * from b_GLContraHeadMapping" and appends " where " plus the criteria text
    ''' when some is given. Empty criteria return every row, and no matching rows yield an empty
    ''' list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_GLContraHeadMapping)

        Dim selectQuery As String = "select * from b_GLContraHeadMapping"

        If (Not String.IsNullOrEmpty(criteria)) Then
            selectQuery += " where " & criteria
        End If
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader is closed in Finally whether BuildList finishes or throws, so it is never
            ' left open past this call.
            dataReader = CType(db.ExecuteReader(CommandType.Text, selectQuery), DbDataReader)
            ' BuildList reads the reader to its end before Finally closes it, so the returned list
            ' is fully built and needs no open connection.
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
    ''' With empty criteria and an empty connection name, this returns every row from the default
    ''' database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_GLContraHeadMapping)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_GLContraHeadMapping)
        Return Retrieve(criteria, String.Empty)
    End Function


#End Region

#Region "Individual Key Select Methods"

    ''' <summary>
    ''' The integer is formatted into the criteria, so 42 becomes "GLContraHeadMappingId = 42".
    ''' Returns the first row found, or Nothing when no row has that id.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal glcontraheadmappingid As Integer, ByVal connectionStringName As String) As b_GLContraHeadMapping
        Dim b_glcontraheadmappingList As List(Of b_GLContraHeadMapping) = Retrieve(String.Format("GLContraHeadMappingId = {0}", glcontraheadmappingid), connectionStringName)

        If (b_glcontraheadmappingList.Count = 0) Then
            Return Nothing
        End If

        Return b_glcontraheadmappingList(0)
    End Function
    Public Shared Function RetrieveByKey(ByVal glcontraheadmappingid As Integer) As b_GLContraHeadMapping
        Dim b_glcontraheadmapping As b_GLContraHeadMapping = RetrieveByKey(glcontraheadmappingid, String.Empty)
        Return b_glcontraheadmapping
    End Function


#End Region


#Region "Build List Method And Object From Dr's"

    ''' <summary>
    ''' Creates a fresh object for each row until Read returns False. A column holding DBNull is
    ''' skipped, leaving that property at the value a new b_GLContraHeadMapping gives it. Every
    ''' column named here must be in the result, which holds because Retrieve selects all columns.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_GLContraHeadMapping)
        Dim b_glcontraheadmappingList As New List(Of b_GLContraHeadMapping)
        Dim b_glcontraheadmapping As b_GLContraHeadMapping

        While dataReader.Read()
            b_glcontraheadmapping = New b_GLContraHeadMapping

            ' IsDBNull is tested first because CInt and CDate cannot convert DBNull and would
            ' throw.
            If (Not IsDBNull(dataReader("GLContraHeadMappingId"))) Then
                b_glcontraheadmapping.GLContraHeadMappingId = CInt(dataReader("GLContraHeadMappingId"))
            End If
            If (Not IsDBNull(dataReader("AccountHeadId"))) Then
                b_glcontraheadmapping.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If (Not IsDBNull(dataReader("TransactionDescriptionId"))) Then
                b_glcontraheadmapping.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
            End If
            If (Not IsDBNull(dataReader("MappedAccountHeadId"))) Then
                b_glcontraheadmapping.MappedAccountHeadId = CInt(dataReader("MappedAccountHeadId"))
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                b_glcontraheadmapping.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                ' Date columns go through CDate; the integer columns use CInt.
                b_glcontraheadmapping.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                b_glcontraheadmapping.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                b_glcontraheadmapping.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            b_glcontraheadmappingList.Add(b_glcontraheadmapping)
        End While

        Return b_glcontraheadmappingList
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table with no rows. The property list is read once
    ''' from a throwaway instance and reused for every row. Each public property needs a column of
    ''' the same name in dt, and values are assigned as they stand, so column types must fit the
    ''' property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_GLContraHeadMapping)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim b_glcontraheadmappingList As List(Of b_GLContraHeadMapping) = New List(Of b_GLContraHeadMapping)
            Dim b_glcontraheadmapping As b_GLContraHeadMapping
            Dim dr As DataRow
            Dim props() As System.Reflection.PropertyInfo

            b_glcontraheadmapping = New b_GLContraHeadMapping
            props = b_glcontraheadmapping.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                b_glcontraheadmapping = New b_GLContraHeadMapping
                For Each prop As System.Reflection.PropertyInfo In props
                    ' A DBNull cell becomes Nothing, so a nullable property ends up holding no
                    ' value instead of receiving DBNull, which it could not store.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(b_glcontraheadmapping, Nothing, Nothing)
                    Else
                        prop.SetValue(b_glcontraheadmapping, dr(prop.Name), Nothing)
                    End If
                Next
                b_glcontraheadmappingList.Add(b_glcontraheadmapping)

            Next
            b_glcontraheadmapping = Nothing
            props = Nothing

            Return b_glcontraheadmappingList
        End If
    End Function


    ''' <summary>
    ''' Returns Nothing for an empty list. Columns come from the first item's properties, and then
    ''' one row is added per item in list order.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_glcontraheadmappingList As List(Of b_GLContraHeadMapping)) As DataTable
        If b_glcontraheadmappingList.Count = 0 Then
            Return Nothing
        Else
            Dim props() As System.Reflection.PropertyInfo = b_glcontraheadmappingList.Item(0).GetType().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < props.Length
                Dim prop As System.Reflection.PropertyInfo = props(i)
                ' DataColumn cannot take a Nullable type, so the underlying type is cut out of its
                ' name. "System.Nullable`1[System.Int32]" is cut from "[" on and stripped of
                ' brackets to "System.Int32". With these arguments, Type.GetType ignores case and
                ' does not throw when the name is not found.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
                i += 1
            End While
            i = 0
            Dim dr As DataRow
            While i < b_glcontraheadmappingList.Count
                Dim b_glcontraheadmapping As b_GLContraHeadMapping = b_glcontraheadmappingList.Item(i)
                dr = dt.NewRow()
                For Each prop As System.Reflection.PropertyInfo In props
                    ' A property that is Nothing is stored as DBNull.Value, the form DataRow uses
                    ' for a missing value.
                    If prop.GetValue(b_glcontraheadmapping, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(b_glcontraheadmapping, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            props = Nothing
            Return dt
        End If
    End Function


#End Region

End Class
End Namespace
