Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps the g_Designation table to g_Designation model objects using Enterprise Library
    ''' Database objects and SQL text built at run time. Every operation has a family of overloads
    ''' that forward to one full version, which picks the database from an explicit connection
    ''' string name or the ConfigManager default and runs either on its own connection or inside a
    ''' caller's DbTransaction. Insert returns the new identity through a ByRef argument, Update
    ''' writes only the properties that are not Nothing, and Delete and Update target either the
    ''' object's DesignationId or a caller-supplied WHERE condition. Retrieve reads rows through
    ''' BuildList, and the two reflection helpers convert between lists of g_Designation and
    ''' DataTables whose columns are named after the model's properties.
    ''' </summary>
    Public Class g_DesignationDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Each short Insert overload supplies Nothing for the transaction, an empty connection
        ''' string name or a local Integer to receive the key, and forwards to the four-argument
        ''' version; callers that pass no ByRef argument never see the new DesignationId.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_designation As g_Designation)
            Dim obj As Integer = 0
            Insert(g_designation, Nothing, String.Empty, obj)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal connectionStringName As String)
            Dim obj As Integer = 0
            Insert(g_designation, Nothing, connectionStringName, obj)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByRef DesignationId As Int32)
            Insert(g_designation, Nothing, String.Empty, DesignationId)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal connectionStringName As String, ByRef DesignationId As Int32)
            Insert(g_designation, Nothing, connectionStringName, DesignationId)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction, ByRef DesignationId As Int32)
            Insert(g_designation, transaction, String.Empty, DesignationId)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim obj As Integer = 0
            Insert(g_designation, transaction, connectionStringName, obj)
        End Sub

        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction)
            Dim obj As Integer = 0
            Insert(g_designation, transaction, String.Empty, obj)
        End Sub

        ''' <summary>
        ''' Builds one parameterised INSERT of the ten data columns followed by a SELECT of the new
        ''' identity, runs both in a single ExecuteScalar call, and writes the returned key into
        ''' DesignationId. DesignationId itself is never inserted, so the table is expected to
        ''' generate it.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DesignationId As Int32)
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; the same
            ' choice is repeated in Update, Delete and Retrieve.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()
            Dim paramValue As Object
            ' The column list and the parameter placeholders below must stay in the same order,
            ' because the VALUES list is matched to columns by position, not by name.
            sqlQuery.Append("insert into g_Designation(")
            sqlQuery.Append("[LevelNo], [Code], [Name], [ShortName], [Status], [StatusDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("LevelNo"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Code"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ShortName"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StatusDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' scope_identity() returns the identity generated by this insert in the same batch;
            ' ExecuteScalar reads it from the first column of the first row, and CInt converts it
            ' from the numeric type SQL Server returns.
            sqlQuery.Append(" select scope_identity()")
            command = db.GetSqlStringCommand(sqlQuery.ToString())
            ' Each property that is Nothing is sent as DBNull.Value, so the column receives NULL
            ' rather than the parameter being omitted; every parameter must be added because every
            ' placeholder appears in the SQL.
            If g_designation.LevelNo IsNot Nothing Then
                paramValue = g_designation.LevelNo
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LevelNo"), DbType.Int32, paramValue)

            If g_designation.Code IsNot Nothing Then
                paramValue = g_designation.Code
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Code"), DbType.String, paramValue)

            If g_designation.Name IsNot Nothing Then
                paramValue = g_designation.Name
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, paramValue)

            If g_designation.ShortName IsNot Nothing Then
                paramValue = g_designation.ShortName
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, paramValue)

            If g_designation.Status IsNot Nothing Then
                paramValue = g_designation.Status
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("Status"), DbType.String, paramValue)

            ' A date equal to DateTime.MinValue is treated like a missing date and stored as NULL,
            ' so a model whose date was never set does not write year 1 into the table.
            If g_designation.StatusDate IsNot Nothing AndAlso g_designation.StatusDate.Value <> DateTime.MinValue Then
                paramValue = g_designation.StatusDate
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, paramValue)

            If g_designation.CreatedBy IsNot Nothing Then
                paramValue = g_designation.CreatedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If g_designation.CreatedOn IsNot Nothing AndAlso g_designation.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = g_designation.CreatedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If g_designation.LastModifiedBy IsNot Nothing Then
                paramValue = g_designation.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If g_designation.LastModifiedOn IsNot Nothing AndAlso g_designation.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = g_designation.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            ' With no transaction the Database opens and uses its own connection; with a
            ' transaction the command runs on the transaction's connection so it commits or rolls
            ' back with the caller's other work.
            Try
                If transaction Is Nothing Then
                    DesignationId = CInt(db.ExecuteScalar(command))
                Else
                    DesignationId = CInt(db.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method owns it; a transaction's
                ' connection belongs to the caller and must stay open until the caller commits or
                ' rolls back.
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Update overloads forward to the four-argument version with Nothing for any missing
        ''' criteria or transaction and an empty connection string name for the default database.
        ''' </summary>
        Public Shared Function Update(ByVal g_designation As g_Designation) As Int32
            Return Update(g_designation, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction) As Int32
            Return Update(g_designation, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(g_designation, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal criteria As String) As Int32
            Return Update(g_designation, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Update(g_designation, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Update(g_designation, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal g_designation As g_Designation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()

            If g_designation.LevelNo IsNot Nothing Then
                ' A comma is needed only when an earlier assignment was already appended; the
                ' builder holds nothing but SET assignments at this point, so its being empty
                ' means this is the first one.
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LevelNo = {0}", db.BuildParameterName("LevelNo"))
            End If

            If g_designation.Code IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If

            If g_designation.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If g_designation.ShortName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("ShortName = {0}", db.BuildParameterName("ShortName"))
            End If

            If g_designation.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            ' Date and integer properties are added to the SET list even when they hold the
            ' MinValue sentinel, because the parameter step below turns that sentinel into NULL;
            ' this is how a caller clears such a column.
            If g_designation.StatusDate IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("StatusDate = {0}", db.BuildParameterName("StatusDate"))
            End If

            If g_designation.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_designation.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_designation.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_designation.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When every property is Nothing there is nothing to set, so 0 rows is returned
            ' without building a command or touching the database.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' With no criteria the row is chosen by the object's DesignationId; otherwise the
            ' criteria text is appended verbatim, must be a complete SQL condition on
            ' g_Designation columns, and may match any number of rows.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  DesignationId = {0}", db.BuildParameterName("DesignationId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The UPDATE prefix is prepended only now so that the emptiness checks above saw just
            ' the SET assignments.
            sqlQuery.Insert(0, "update g_Designation set ")
            command = db.GetSqlStringCommand(sqlQuery.ToString())
            If g_designation.LevelNo IsNot Nothing Then
                ' Int32.MinValue is the sentinel for NULL: for example LevelNo = Int32.MinValue
                ' produces the assignment LevelNo = @LevelNo with a DBNull parameter, clearing the
                ' column.
                If g_designation.LevelNo.Value = Int32.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LevelNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LevelNo"), DbType.Int32, g_designation.LevelNo)
                End If
            End If

            ' String properties have no sentinel, so a string column can be changed but not set to
            ' NULL through this method; Nothing simply leaves it out.
            If g_designation.Code IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Code"), DbType.String, g_designation.Code)
            End If

            If g_designation.Name IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Name"), DbType.String, g_designation.Name)
            End If

            If g_designation.ShortName IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("ShortName"), DbType.String, g_designation.ShortName)
            End If

            If g_designation.Status IsNot Nothing Then
                db.AddInParameter(command, db.BuildParameterName("Status"), DbType.String, g_designation.Status)
            End If

            If g_designation.StatusDate IsNot Nothing Then
                If g_designation.StatusDate.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("StatusDate"), DbType.DateTime, g_designation.StatusDate)
                End If
            End If

            If g_designation.CreatedBy IsNot Nothing Then
                If g_designation.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, g_designation.CreatedBy)
                End If
            End If

            If g_designation.CreatedOn IsNot Nothing Then
                If g_designation.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_designation.CreatedOn)
                End If
            End If

            If g_designation.LastModifiedBy IsNot Nothing Then
                If g_designation.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_designation.LastModifiedBy)
                End If
            End If

            If g_designation.LastModifiedOn IsNot Nothing Then
                If g_designation.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_designation.LastModifiedOn)
                End If
            End If

            ' The key parameter is added only when the WHERE clause uses it; with criteria the
            ' object's DesignationId is ignored entirely.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("DesignationId"), DbType.Int32, g_designation.DesignationId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected row count, which is 0 when no row
                    ' matched the key or criteria.
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Object overloads delete by the object's DesignationId, criteria overloads delete every
        ''' row matching the condition; all forward to the four-argument version.
        ''' </summary>
        Public Shared Function Delete(ByVal g_designation As g_Designation) As Int32
            Return Delete(g_designation, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction) As Int32
            Return Delete(g_designation, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal g_designation As g_Designation, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(g_designation, Nothing, transaction, connectionStringName)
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
        ''' Issues one DELETE whose WHERE clause is either the DesignationId parameter or the raw
        ''' criteria text, and returns the number of rows removed. When criteria is empty,
        ''' g_designation must not be Nothing because its DesignationId is read for the parameter.
        ''' </summary>
        Public Shared Function Delete(ByVal g_designation As g_Designation, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()
            sqlQuery.AppendFormat("delete from g_Designation")
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where DesignationId =  {0}", db.BuildParameterName("DesignationId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            command = db.GetSqlStringCommand(sqlQuery.ToString())
            ' This check must match the one that built the WHERE clause, so the parameter exists
            ' exactly when its placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("DesignationId"), DbType.Int32, g_designation.DesignationId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(command)
                Else
                    Return db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods "

        ''' <summary>
        ''' Runs "select * from g_Designation", with the criteria appended verbatim after " where "
        ''' when given, and maps every returned row through BuildList. An empty criteria returns the
        ''' whole table; no match gives an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_Designation)
            Dim query As String = "select * from g_Designation"
            If Not String.IsNullOrEmpty(criteria) Then
                query += " where " & criteria
            End If
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' No transaction is used, so a read cannot see uncommitted changes made through
                ' another connection's open transaction.
                dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether BuildList finishes or throws, and only if it was
                ' created and is still open.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of g_Designation)
            Dim g_designationList As List(Of g_Designation) = Retrieve(String.Empty, String.Empty)
            Return g_designationList
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_Designation)
            Dim g_designationList As List(Of g_Designation) = Retrieve(criteria, String.Empty)
            Return g_designationList
        End Function

        ''' <summary>
        ''' Formats the integer key into the criteria, giving for example "DesignationId = 42", and
        ''' returns the first matching object, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal designationid As Int32, ByVal connectionStringName As String) As g_Designation
            Dim g_designationList As List(Of g_Designation) = Retrieve(String.Format("DesignationId = {0}", designationid), connectionStringName)
            ' Nothing, not an empty object, signals a missing row, so callers must check for it
            ' before use.
            If g_designationList.Count = 0 Then
                Return Nothing
            End If

            Return g_designationList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal designationid As Int32) As g_Designation
            Dim g_designationObject As g_Designation = RetrieveByKey(designationid, String.Empty)
            Return g_designationObject
        End Function


        ''' <summary>
        ''' Reads each remaining row of the reader into a new g_Designation, looking up every column
        ''' by name, so the result set must contain all eleven columns, which select * supplies. A
        ''' NULL column leaves the property at its default value.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_Designation)
            Dim g_designationList As List(Of g_Designation) = New List(Of g_Designation)()
            Dim designation As g_Designation
            While dataReader.Read()
                designation = New g_Designation()
                ' IsDBNull guards each conversion because CInt, CStr and CDate would fail on
                ' DBNull.Value.
                If Not IsDBNull(dataReader("DesignationId")) Then
                    designation.DesignationId = CInt(dataReader("DesignationId"))
                End If

                If Not IsDBNull(dataReader("LevelNo")) Then
                    designation.LevelNo = CInt(dataReader("LevelNo"))
                End If

                If Not IsDBNull(dataReader("Code")) Then
                    designation.Code = CStr(dataReader("Code"))
                End If

                If Not IsDBNull(dataReader("Name")) Then
                    designation.Name = CStr(dataReader("Name"))
                End If

                If Not IsDBNull(dataReader("ShortName")) Then
                    designation.ShortName = CStr(dataReader("ShortName"))
                End If

                If Not IsDBNull(dataReader("Status")) Then
                    designation.Status = CStr(dataReader("Status"))
                End If

                If Not IsDBNull(dataReader("StatusDate")) Then
                    designation.StatusDate = CDate(dataReader("StatusDate"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    designation.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    designation.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    designation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    designation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                g_designationList.Add(designation)
            End While

            Return g_designationList
        End Function

#End Region

#Region "ToDataTable And ToListOfEntity Method"

        ''' <summary>
        ''' Copies each DataRow into a new g_Designation by matching every public property to the
        ''' column with the same name. Returns Nothing, not an empty list, when the table has no
        ''' rows; a property without a matching column makes the row indexer throw.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_Designation)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim g_designationList As List(Of g_Designation) = New List(Of g_Designation)()
            Dim designation As New g_Designation()
            ' This first instance serves only to read the property list once, reused for every
            ' row.
            Dim properties() As PropertyInfo = designation.[GetType]().GetProperties()
            Dim g_designationData As DataRow
            For index As Integer = 0 To dt.Rows.Count - 1
                g_designationData = dt.Rows(index)
                designation = New g_Designation()
                For Each info As PropertyInfo In properties
                    ' DBNull becomes Nothing; any other value is assigned as is, so the column's
                    ' type must be assignable to the property's type.
                    If g_designationData(info.Name) Is DBNull.Value Then
                        info.SetValue(designation, Nothing, Nothing)
                    Else
                        info.SetValue(designation, g_designationData(info.Name), Nothing)
                    End If
                Next

                g_designationList.Add(designation)
            Next

            designation = Nothing
            properties = Nothing
            Return g_designationList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's runtime type
        ''' and one row per list item, the reverse of ToListOfObjects. Returns Nothing for an empty
        ''' list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal g_designationList As List(Of g_Designation)) As DataTable
            If g_designationList.Count = 0 Then
                Return Nothing
            End If

            ' The property list comes from the first element only, so every item is read through
            ' the same property set.
            Dim properties() As PropertyInfo = g_designationList(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim columnCounter As Int32 = 0
            While columnCounter < properties.Length
                Dim info As PropertyInfo = properties(columnCounter)
                ' A DataColumn cannot use a generic type such as Nullable(Of Int32), so the type
                ' argument is read from the name: "System.Nullable`1[System.Int32]" cut from "["
                ' gives "[System.Int32]", and removing the brackets leaves "System.Int32", looked
                ' up without throwing and ignoring case.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, System.Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If

                columnCounter += 1
            End While

            Dim g_designationData As DataRow
            Dim rowCounter As Int32 = 0
            While rowCounter < g_designationList.Count
                Dim designation As g_Designation = g_designationList(rowCounter)
                g_designationData = dt.NewRow()
                For Each info As PropertyInfo In properties
                    ' Properties that are Nothing, including unset nullable values, are stored as
                    ' DBNull.Value, which is how DataRow represents a missing value.
                    If info.GetValue(designation, Nothing) Is Nothing Then
                        g_designationData(info.Name) = DBNull.Value
                    Else
                        g_designationData(info.Name) = info.GetValue(designation, Nothing)
                    End If
                Next

                dt.Rows.Add(g_designationData)
                rowCounter += 1

            End While

            g_designationData = Nothing
            properties = Nothing
            Return dt
        End Function

#End Region
    End Class
End Namespace
