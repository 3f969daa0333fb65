Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the b_RecoveryAgent table as b_RecoveryAgent objects through
    ''' Enterprise Library's Database abstraction, providing insert, update, delete and select. The
    ''' short public overloads only fill in defaults (no transaction, empty connection string name,
    ''' no criteria, a discarded id) and forward to one full-parameter method per operation. That
    ''' method resolves a Database, builds a parameterized SQL string, and runs it either alone or
    ''' inside the caller's transaction. Reads go through Retrieve into BuildList, while
    ''' ToListOfObjects and ToDataTable convert between lists and DataTables by reflecting over the
    ''' entity's public properties. No state is kept between calls: each call creates its own
    ''' Database and command.
    ''' </summary>
    Public Class b_RecoveryAgentDalc

        ''' <summary>
        ''' Uses the default connection outside any transaction and throws away the generated
        ''' identity; call an overload with a ByRef RecoveryAgentId to receive the new key.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent)
            Dim RecoveryAgentId As Integer = 0
            Insert(b_recoveryagent, Nothing, String.Empty, RecoveryAgentId)
        End Sub

        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal connectionStringName As String)
            Dim RecoveryAgentId As Integer = 0
            Insert(b_recoveryagent, Nothing, connectionStringName, RecoveryAgentId)
        End Sub

        ''' <summary>
        ''' Gets the new identity back through RecoveryAgentId while using the configured default
        ''' connection and no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByRef RecoveryAgentId As Integer)
            Insert(b_recoveryagent, Nothing, String.Empty, RecoveryAgentId)
        End Sub

        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal connectionStringName As String, ByRef RecoveryAgentId As Integer)
            Insert(b_recoveryagent, Nothing, connectionStringName, RecoveryAgentId)
        End Sub


        ''' <summary>
        ''' With a transaction, the insert runs as part of the caller's unit of work, and committing
        ''' or rolling back stays with the caller.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction, ByRef RecoveryAgentId As Integer)
            Insert(b_recoveryagent, transaction, String.Empty, RecoveryAgentId)
        End Sub

        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim RecoveryAgentId As Integer = 0
            Insert(b_recoveryagent, transaction, connectionStringName, RecoveryAgentId)
        End Sub

        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction)
            Dim RecoveryAgentId As Integer = 0
            Insert(b_recoveryagent, transaction, String.Empty, RecoveryAgentId)
        End Sub

        ''' <summary>
        ''' Every other Insert overload ends here, and RecoveryAgentId receives the identity the
        ''' database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RecoveryAgentId As Integer)
            Dim db As Database = Nothing
            ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName; the
            ' Update, Delete and Retrieve methods resolve their Database the same way.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommandStringBuilder As New StringBuilder()
            ' The column order here must match the order of the placeholders appended below.
            ' RecoveryAgentId is left out because the database generates it.
            sqlCommandStringBuilder.Append("insert into b_RecoveryAgent(")
            sqlCommandStringBuilder.Append("[Code], [ContactName], [AddressId], [Status], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifyOn]")
            sqlCommandStringBuilder.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "Code"
            ' becomes "@Code"). The same call is used when adding parameters, so names in the SQL
            ' and in the parameter collection match.
            sqlCommandStringBuilder.AppendFormat("{0}", db.BuildParameterName("Code"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("ContactName"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("AddressId"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("Status"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
            sqlCommandStringBuilder.AppendFormat(",{0}", db.BuildParameterName("LastModifyOn"))
            sqlCommandStringBuilder.Append(")")
            ' Runs in the same batch as the insert, so the single value ExecuteScalar reads is the
            ' identity created by this insert. For example, if the row gets identity 42, the
            ' scalar is the numeric 42 and CInt turns it into 42.
            sqlCommandStringBuilder.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommandStringBuilder.ToString)
            ' A single Object is reused for every column so it can hold either the property value
            ' or DBNull.Value.
            Dim param As Object

            ' Nothing is turned into DBNull.Value because ADO.NET does not send a parameter whose
            ' value is Nothing as SQL NULL. A missing Code is therefore stored as NULL.
            If b_recoveryagent.Code IsNot Nothing Then
                param = b_recoveryagent.Code
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, param)

            If b_recoveryagent.ContactName IsNot Nothing Then
                param = b_recoveryagent.ContactName
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("ContactName"), DbType.String, param)

            ' Insert writes AddressId, CreatedBy and LastModifyBy exactly as given. Only Update
            ' treats Integer.MinValue as a request for NULL.
            If b_recoveryagent.AddressId IsNot Nothing Then
                param = b_recoveryagent.AddressId
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, param)

            If b_recoveryagent.Status IsNot Nothing Then
                param = b_recoveryagent.Status
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Boolean, param)

            If b_recoveryagent.CreatedBy IsNot Nothing Then
                param = b_recoveryagent.CreatedBy
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)

            ' Both Nothing and DateTime.MinValue become NULL, so MinValue acts as "not set".
            ' MinValue (year 1) also lies below the SQL Server datetime range, which starts in
            ' 1753.
            If b_recoveryagent.CreatedOn IsNot Nothing AndAlso b_recoveryagent.CreatedOn.Value <> DateTime.MinValue Then
                param = b_recoveryagent.CreatedOn
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)

            If b_recoveryagent.LastModifyBy IsNot Nothing Then
                param = b_recoveryagent.LastModifyBy
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)

            ' Follows the same rule as CreatedOn: Nothing or DateTime.MinValue is stored as NULL.
            If b_recoveryagent.LastModifyOn IsNot Nothing AndAlso b_recoveryagent.LastModifyOn.Value <> DateTime.MinValue Then
                param = b_recoveryagent.LastModifyOn
            Else
                param = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, param)


            Try
                ' Without a transaction, the Database opens and uses its own connection for this
                ' call. With one, the command runs on the transaction's connection.
                If transaction Is Nothing Then
                    RecoveryAgentId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    RecoveryAgentId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex

            Finally
                ' The connection is closed only when this method's own call opened it. A
                ' transaction's connection must stay open for the caller's later commands and its
                ' commit or rollback.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' With no criteria, the update targets the single row whose key equals the entity's
        ''' RecoveryAgentId, and the result is the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent) As Integer
            Update = Update(b_recoveryagent, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction) As Integer
            Update = Update(b_recoveryagent, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(b_recoveryagent, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' The criteria text is placed verbatim after WHERE, so it may match many rows. Every
        ''' matching row gets the same SET values, and the count of rows changed is returned.
        ''' </summary>
        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal criteria As String) As Integer
            Update = Update(b_recoveryagent, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(b_recoveryagent, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(b_recoveryagent, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Every other Update overload ends here.
        ''' </summary>
        Public Shared Function Update(ByVal b_recoveryagent As b_RecoveryAgent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommandStringBuilder As StringBuilder = New StringBuilder()
            ' The SET list is built only from properties that are not Nothing, so Nothing means
            ' "leave this column unchanged" (unlike Insert, where it means NULL). A comma goes
            ' before every item except the first by checking whether the builder is still empty.
            ' For example, setting only Code and Status gives "Code = @Code, Status = @Status".
            If b_recoveryagent.Code IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If
            If b_recoveryagent.ContactName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("ContactName = {0}", db.BuildParameterName("ContactName"))
            End If
            If b_recoveryagent.AddressId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If
            If b_recoveryagent.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If b_recoveryagent.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' CreatedOn goes into the SET list even when it equals DateTime.MinValue. That value
            ' is turned into NULL when its parameter is added below.
            If b_recoveryagent.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_recoveryagent.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If b_recoveryagent.LastModifyOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandStringBuilder.ToString()) Then
                    sqlCommandStringBuilder.Append(", ")
                End If
                sqlCommandStringBuilder.AppendFormat("LastModifyOn = {0}", db.BuildParameterName("LastModifyOn"))
            End If

            ' When no property is set there is nothing to update, so no SQL runs and 0 is
            ' returned, the same as zero rows affected.
            If sqlCommandStringBuilder.Length = 0 Then
                Return 0
            End If

            ' Empty criteria keys the update on RecoveryAgentId; the matching parameter is added
            ' further down only in that same case.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandStringBuilder.AppendFormat("  where  RecoveryAgentId = {0}", db.BuildParameterName("RecoveryAgentId"))
            Else
                sqlCommandStringBuilder.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set" prefix is inserted at position 0 only now, because the
            ' empty-builder checks above rely on the builder holding only the SET list.
            sqlCommandStringBuilder.Insert(0, "update b_RecoveryAgent set ")
            dbCommand = db.GetSqlStringCommand(sqlCommandStringBuilder.ToString())

            ' Parameters are added under exactly the same conditions as their SET items, so each
            ' placeholder gets one value. Changing one condition without the other leaves a
            ' placeholder without a value or adds an extra parameter.
            If b_recoveryagent.Code IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, b_recoveryagent.Code)
            End If
            If b_recoveryagent.ContactName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ContactName"), DbType.String, b_recoveryagent.ContactName)
            End If
            If b_recoveryagent.AddressId IsNot Nothing Then
                ' Because Nothing already means "don't touch", Integer.MinValue is the marker for
                ' writing NULL. For example, AddressId = Integer.MinValue yields "AddressId =
                ' @AddressId" with DBNull, which clears the column.
                If b_recoveryagent.AddressId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, b_recoveryagent.AddressId)
                End If
            End If
            ' Code, ContactName and Status have no NULL marker, so this method can change them but
            ' cannot set them to NULL.
            If b_recoveryagent.Status IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Boolean, b_recoveryagent.Status)
            End If
            If b_recoveryagent.CreatedBy IsNot Nothing Then
                If b_recoveryagent.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_recoveryagent.CreatedBy)
                End If
            End If
            If b_recoveryagent.CreatedOn IsNot Nothing Then
                ' DateTime.MinValue is the NULL marker for dates here, matching how Insert treats
                ' the same value.
                If b_recoveryagent.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_recoveryagent.CreatedOn)
                End If
            End If
            If b_recoveryagent.LastModifyBy IsNot Nothing Then
                If b_recoveryagent.LastModifyBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_recoveryagent.LastModifyBy)
                End If
            End If
            If b_recoveryagent.LastModifyOn IsNot Nothing Then
                If b_recoveryagent.LastModifyOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, b_recoveryagent.LastModifyOn)
                End If
            End If
            ' This condition mirrors the WHERE choice above, so the key parameter exists exactly
            ' when its placeholder was emitted.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RecoveryAgentId"), DbType.Int32, b_recoveryagent.RecoveryAgentId)
            End If

            Try
                ' ExecuteNonQuery returns the number of rows affected. That is normally 0 or 1 for
                ' a key update, and can be any count with criteria.
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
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
        End Function

        ''' <summary>
        ''' Only the entity's RecoveryAgentId is used; its other properties play no part in the
        ''' delete.
        ''' </summary>
        Public Shared Function Delete(ByVal b_recoveryagent As b_RecoveryAgent) As Integer
            Delete = Delete(b_recoveryagent, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(b_recoveryagent, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_recoveryagent As b_RecoveryAgent, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(b_recoveryagent, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' These criteria overloads pass Nothing for the entity, so criteria must be non-empty;
        ''' otherwise the key branch below reads RecoveryAgentId from Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function


        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, String.Empty)
        End Function
        ''' <summary>
        ''' Every other Delete overload ends here.
        ''' </summary>
        Public Shared Function Delete(ByVal b_recoveryagent As b_RecoveryAgent, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sqlCommandStringBuilder As New StringBuilder()
            ' AppendFormat with no placeholders behaves like Append here.
            sqlCommandStringBuilder.AppendFormat("delete from b_RecoveryAgent")
            ' The WHERE clause is either the key placeholder or the criteria text as given,
            ' mirroring Update's choice.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandStringBuilder.AppendFormat(" where RecoveryAgentId =  {0}", db.BuildParameterName("RecoveryAgentId"))
            Else
                sqlCommandStringBuilder.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommandStringBuilder.ToString)

            ' The key parameter is added only when the key placeholder was written above.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RecoveryAgentId"), DbType.Int32, b_recoveryagent.RecoveryAgentId)
            End If

            Try
                If transaction Is Nothing Then
                    ' Returns the number of rows deleted. A key delete gives 0 when no row has
                    ' that id.
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)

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
        End Function

        ''' <summary>
        ''' Builds "select * from b_RecoveryAgent" plus " where " and the criteria when criteria is
        ''' given. BuildList reads the columns by name, so the result must include every column it
        ''' reads.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_RecoveryAgent)
            Dim sqlCommand = "select * from b_RecoveryAgent"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand & " where " & criteria
            End If
            Dim db As Database = Nothing
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                ' BuildList reads every row before Finally closes the reader, so the returned list
                ' does not depend on the reader staying open.
                dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Empty strings mean no filter and the default connection, so every row is returned.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_RecoveryAgent)
            Retrieve = Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_RecoveryAgent)
            Retrieve = Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Formats the key into the criteria text; for example, id 7 runs "select * from
        ''' b_RecoveryAgent where RecoveryAgentId = 7". Returns the first row, or Nothing when no
        ''' row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal recoveryagentid As Integer, ByVal connectionStringName As String) As b_RecoveryAgent
            Dim b_recoveryagentList As List(Of b_RecoveryAgent) = Retrieve(String.Format("RecoveryAgentId = {0}", recoveryagentid), connectionStringName)
            If b_recoveryagentList.Count = 0 Then
                Return Nothing
            End If
            Return b_recoveryagentList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal recoveryagentid As Integer) As b_RecoveryAgent
            Return RetrieveByKey(recoveryagentid, String.Empty)
        End Function

        ''' <summary>
        ''' Creates one new b_RecoveryAgent per row. A DBNull column is skipped, so that property
        ''' keeps whatever value the b_RecoveryAgent constructor gave it.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_RecoveryAgent)
            Dim b_recoveryagentList = New List(Of b_RecoveryAgent)
            Dim b_recoveryagent As b_RecoveryAgent
            While dataReader.Read()
                b_recoveryagent = New b_RecoveryAgent()
                ' Each column is looked up by name, so column order in the result set does not
                ' matter, but a missing column makes the read fail.
                If Not IsDBNull(dataReader("RecoveryAgentId")) Then
                    b_recoveryagent.RecoveryAgentId = CInt(dataReader("RecoveryAgentId"))
                End If

                If Not IsDBNull(dataReader("Code")) Then
                    b_recoveryagent.Code = CStr(dataReader("Code"))
                End If
                If Not IsDBNull(dataReader("ContactName")) Then
                    b_recoveryagent.ContactName = CStr(dataReader("ContactName"))
                End If
                If Not IsDBNull(dataReader("AddressId")) Then
                    b_recoveryagent.AddressId = CInt(dataReader("AddressId"))
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    b_recoveryagent.Status = CBool(dataReader("Status"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_recoveryagent.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_recoveryagent.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifyBy")) Then
                    b_recoveryagent.LastModifyBy = CInt(dataReader("LastModifyBy"))
                End If
                If Not IsDBNull(dataReader("LastModifyOn")) Then
                    b_recoveryagent.LastModifyOn = CDate(dataReader("LastModifyOn"))
                End If
                b_recoveryagentList.Add(b_recoveryagent)
            End While
            Return b_recoveryagentList
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the table has no rows. Every public property of
        ''' b_RecoveryAgent is looked up as a column of dt, so the table needs a column for each
        ''' one.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As System.Collections.Generic.List(Of b_RecoveryAgent)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim b_recoveryagentList As New List(Of b_RecoveryAgent)
            Dim b_recoveryagent As New b_RecoveryAgent
            Dim PropertyCollection As PropertyInfo()
            ' The property array is fetched once from a throwaway instance and reused for every
            ' row.
            PropertyCollection = b_recoveryagent.GetType.GetProperties
            For Each dr As DataRow In dt.Rows
                b_recoveryagent = New b_RecoveryAgent()
                For Each pr As PropertyInfo In PropertyCollection
                    ' DBNull becomes Nothing. Other values are assigned as they are, so each
                    ' column's type must be assignable to its property type (an Int32 column for a
                    ' nullable Integer property, for example).
                    If (dr(pr.Name) Is DBNull.Value) Then
                        pr.SetValue(b_recoveryagent, Nothing, Nothing)
                    Else
                        pr.SetValue(b_recoveryagent, dr(pr.Name), Nothing)

                    End If
                Next
                b_recoveryagentList.Add(b_recoveryagent)
            Next
            b_recoveryagent = Nothing
            PropertyCollection = Nothing
            Return b_recoveryagentList
        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. The columns come from the public properties of the
        ''' first item's runtime type.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_recoveryagentList As List(Of b_RecoveryAgent)) As System.Data.DataTable
            If (b_recoveryagentList.Count = 0) Then Return Nothing
            Dim Prop() As PropertyInfo = b_recoveryagentList.Item(0).GetType.GetProperties
            Dim dt As DataTable = New DataTable()
            Dim col As Integer = 0
            While col < Prop.Length
                ' A DataColumn cannot be typed as Nullable, so the inner type name is taken from
                ' the type's string form. For example, "System.Nullable`1[System.Int32]" is cut
                ' from "[" to "[System.Int32]", the brackets are removed to give "System.Int32",
                ' and it is resolved case-insensitively without throwing.
                If Prop(col).PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(Prop(col).Name, Type.GetType(Prop(col).PropertyType.ToString.Substring(Prop(col).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(Prop(col).Name, Prop(col).PropertyType))
                End If
                col += 1
            End While
            Dim i As Integer = 0
            While i < b_recoveryagentList.Count
                Dim b_recoveryagent As b_RecoveryAgent = b_recoveryagentList.Item(i)
                Dim dr As DataRow = dt.NewRow
                col = 0
                While col < Prop.Length
                    ' A Nothing property value is stored as DBNull.Value, which is how a DataRow
                    ' represents a missing value.
                    If Prop(col).GetValue(b_recoveryagent, Nothing) Is Nothing Then
                        dr(Prop(col).Name) = DBNull.Value
                    Else
                        dr(Prop(col).Name) = Prop(col).GetValue(b_recoveryagent, Nothing)
                    End If
                    col += 1
                End While
                ' Rows are added in list order, so row i of the table corresponds to item i of the
                ' list.
                dt.Rows.Add(dr)
                i += 1
            End While
            Prop = Nothing
            Return dt
        End Function
    End Class
End Namespace
