Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection

Namespace DataAccessLayer

#Region "g_StateDalc"

    ''' <summary>
    ''' This object represents the data access methods of a g_State.
    ''' </summary>
    Public Class g_StateDalc

#Region "Insert Methods"

        '''<summary>
        ''' Inserts a g_State record.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        Public Shared Sub Insert(ByVal g_state As g_State)
            Dim StateId As Integer = 0
            Insert(g_state, Nothing, [String].Empty, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record with connection string name.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal connectionStringName As String)
            Dim StateId As Integer = 0
            Insert(g_state, Nothing, connectionStringName, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record with primary key in out parameter.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="StateId">Sets the primary key of newly inserted record in out parameter.</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByRef StateId As Integer)
            Insert(g_state, Nothing, [String].Empty, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record with primary key in out parameter , connection string name.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        '''<param name="StateId">Sets the primary key of newly inserted record in out parameter.</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal connectionStringName As String, ByRef StateId As Integer)
            Insert(g_state, Nothing, connectionStringName, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record using a transaction.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="StateId">Sets the primary key of newly inserted record in out parameter.</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal transaction As DbTransaction, ByRef StateId As Integer)
            Insert(g_state, transaction, [String].Empty, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record using a transaction with connection string name.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim StateId As Integer = 0
            Insert(g_state, transaction, connectionStringName, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record using a transaction.
        '''</summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal transaction As DbTransaction)
            Dim StateId As Integer = 0
            Insert(g_state, transaction, [String].Empty, StateId)
        End Sub

        '''<summary>
        ''' Inserts a g_State record using a transaction, with primary key
        ''' in out parameter and with connection string name.
        ''' </summary>
        '''<param name="g_state">g_State object to be inserted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        '''<param name="StateId">Sets the primary key of newly inserted record in out parameter.</param>
        Public Shared Sub Insert(ByVal g_state As g_State, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StateId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim strSqlQuery As New StringBuilder
            strSqlQuery.Append("insert into g_State(")
            strSqlQuery.Append("[StateName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strSqlQuery.Append(") values( ")
            strSqlQuery.AppendFormat("{0}", db.BuildParameterName("StateName"))
            strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSqlQuery.Append(")")
            strSqlQuery.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(strSqlQuery.ToString())
            Dim paramValue As Object
            If Not g_state.StateName Is Nothing Then
                paramValue = g_state.StateName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("StateName"), DbType.String, paramValue)
            If g_state.CreatedBy.HasValue Then
                paramValue = g_state.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
            If g_state.CreatedOn.HasValue AndAlso g_state.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = g_state.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
            If g_state.LastModifiedBy.HasValue Then
                paramValue = g_state.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
            If g_state.LastModifiedOn.HasValue AndAlso g_state.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = g_state.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                If transaction Is Nothing Then
                    StateId = db.ExecuteScalar(dbCommand)
                Else
                    StateId = db.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        '''<summary>
        ''' Updates a g_State record. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        Public Shared Function Update(ByVal g_state As g_State) As Integer
            Update = Update(g_state, Nothing, Nothing, [String].Empty)
        End Function

        '''<summary>
        ''' Updates a g_State record  using a transaction. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        '''<param name="transaction">DBTransaction object.</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal transaction As DbTransaction) As Integer
            Update = Update(g_state, Nothing, transaction, [String].Empty)
        End Function

        '''<summary>
        ''' Updates a g_State record  using a transaction with connection string name.
        ''' Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated .</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(g_state, Nothing, transaction, connectionStringName)
        End Function

        '''<summary>
        ''' Updates a g_State record with given updation criteria. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        '''<param name="criteria">criteria string.</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal criteria As String) As Integer
            Update = Update(g_state, criteria, Nothing, [String].Empty)
        End Function

        '''<summary>
        ''' Updates a g_State record with given updation criteria with connection string name.
        ''' Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        '''<param name="criteria">criteria string.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(g_state, criteria, Nothing, connectionStringName)
        End Function

        '''<summary>
        ''' Updates a g_State record with given updation criteria using a transaction.
        ''' Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        '''<param name="criteria">criteria string.</param>
        '''<param name="transaction">DBTransaction object.</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(g_state, criteria, transaction, [String].Empty)
        End Function

        '''<summary>
        ''' Updates a g_State record with given updation criteria using a transaction.
        ''' Returns number of rows affected.
        '''</summary>
        '''<param name="g_state">g_State object to be updated.</param>
        '''<param name="criteria">criteria string.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Update(ByVal g_state As g_State, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim strSqlQuery As New StringBuilder
            If Not g_state.StateName Is Nothing Then
                If Not [String].IsNullOrEmpty(strSqlQuery.ToString()) Then
                    strSqlQuery.Append(", ")
                End If
                strSqlQuery.AppendFormat("StateName = {0}", db.BuildParameterName("StateName"))
            End If
            If g_state.CreatedBy.HasValue Then
                If Not [String].IsNullOrEmpty(strSqlQuery.ToString()) Then
                    strSqlQuery.Append(", ")
                End If
                strSqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If g_state.CreatedOn.HasValue Then
                If Not [String].IsNullOrEmpty(strSqlQuery.ToString()) Then
                    strSqlQuery.Append(", ")
                End If
                strSqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If g_state.LastModifiedBy.HasValue Then
                If Not [String].IsNullOrEmpty(strSqlQuery.ToString()) Then
                    strSqlQuery.Append(", ")
                End If
                strSqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If g_state.LastModifiedOn.HasValue Then
                If Not [String].IsNullOrEmpty(strSqlQuery.ToString()) Then
                    strSqlQuery.Append(", ")
                End If
                strSqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If strSqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                strSqlQuery.AppendFormat("  where  StateId = {0}", db.BuildParameterName("StateId"))
            Else
                strSqlQuery.AppendFormat(" where {0}", criteria)
            End If

            strSqlQuery.Insert(0, "update g_State set ")

            dbCommand = db.GetSqlStringCommand(strSqlQuery.ToString())
            If Not g_state.StateName Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StateName"), DbType.String, g_state.StateName)
            End If
            If g_state.CreatedBy.HasValue Then
                If g_state.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_state.CreatedBy)
                End If
            End If
            If g_state.CreatedOn.HasValue Then
                If g_state.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_state.CreatedOn)
                End If
            End If
            If g_state.LastModifiedBy.HasValue Then
                If g_state.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_state.LastModifiedBy)
                End If
            End If
            If g_state.LastModifiedOn.HasValue Then
                If g_state.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_state.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, g_state.StateId)
            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        '''<summary>
        ''' Deletes a g_State record. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state"> g_State object to be deleted.</param>
        Public Shared Function Delete(ByVal g_state As g_State) As Integer
            Delete = Delete(g_state, Nothing, Nothing, [String].Empty)
        End Function

        '''<summary>
        ''' Deletes a g_State record using a transaction. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state"> g_State object to be deleted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        Public Shared Function Delete(ByVal g_state As g_State, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(g_state, Nothing, transaction, [String].Empty)
        End Function

        '''<summary>
        ''' Deletes a g_State record using a transaction with connection 
        ''' string name. Returns number of rows affected.
        '''</summary>
        '''<param name="g_state"> g_State object to be deleted.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Delete(ByVal g_state As g_State, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Delete = Delete(g_state, Nothing, transaction, connectionStringName)
        End Function

        '''<summary>
        ''' Deletes a g_State record.Returns number of rows affected.
        '''</summary>
        '''<param name="criteria">sql criteria string.</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, [String].Empty)
        End Function

        '''<summary>
        ''' Deletes a g_State record. with connection string name.Returns number of rows affected.
        '''</summary>
        '''<param name="criteria">sql criteria string.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        '''<summary>
        ''' Deletes a g_State record using a transaction. Returns number of rows affected.
        '''</summary>
        '''<param name="criteria">criteria string.</param>
        '''<param name="transaction">DBTransaction object.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Delete = Delete(Nothing, criteria, transaction, [String].Empty)
        End Function

        '''<summary>
        ''' Deletes a g_State record after a condition. Returns number of rows affected.
        '''</summary>
        ''' <param name="g_state"> g_State object to be deleted.</param>
        '''<param name="criteria">sql criteria string.</param>
        '''<param name="transaction">DBTransaction object.</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function Delete(ByVal g_state As g_State, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim strSqlQuery As New StringBuilder
            strSqlQuery.AppendFormat("delete from g_State")
            If String.IsNullOrEmpty(criteria) Then
                strSqlQuery.AppendFormat(" where StateId =  {0}", db.BuildParameterName("StateId"))
            Else
                strSqlQuery.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(strSqlQuery.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, g_state.StateId)
            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve/Build Methods"

        '''<summary>
        ''' Gets a list of g_State records. 
        '''</summary>
        '''<param name="criteria">The where clause of the sql statement.</param>
        '''<param name="connectionStringName">Database connection string name.</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_State)
            Dim strSql As String = "select * from g_State"
            If Not [String].IsNullOrEmpty(criteria) Then
                strSql += " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As IDataReader = Nothing
            Try
                dataReader = db.ExecuteReader(CommandType.Text, strSql)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        '''<summary>
        ''' Gets a list of g_State records. 
        '''</summary>
        Public Shared Function Retrieve() As List(Of g_State)
            Retrieve = Retrieve([String].Empty, [String].Empty)
        End Function

        '''<summary>
        ''' Gets a list of g_State records. 
        '''</summary>
        '''<param name="criteria">The where clause of the sql statement.</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_State)
            Retrieve = Retrieve(criteria, [String].Empty)
        End Function

        '''<summary>
        ''' Gets a g_State record.
        '''</summary>
        ''' <param name="stateid">stateid</param>
        '''<param name="connectionStringName">connectionStringName</param>
        Public Shared Function RetrieveByKey(ByVal stateid As Integer, ByVal connectionStringName As String) As g_State
            Dim g_stateList As List(Of g_State) = Retrieve(String.Format("StateId = {0}", stateid), connectionStringName)
            If g_stateList.Count = 0 Then
                Return Nothing
            End If
            Return g_stateList(0)
        End Function

        '''<summary>
        ''' Gets a g_State record.
        '''</summary>
        ''' <param name="stateid">stateid</param>
        Public Shared Function RetrieveByKey(ByVal stateid As Integer) As g_State
            Dim g_state As g_State = RetrieveByKey(stateid, [String].Empty)
            Return g_state
        End Function

        '''<summary>
        ''' Builds List of g_State records from the input DataReader.
        '''</summary>
        '''<param name="dataReader">DbDataReader object as input.</param>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_State)

            Dim g_stateList As New List(Of g_State)
            Dim g_state As g_State

            While dataReader.Read()
                g_state = New g_State()
                If Not IsDBNull(dataReader("StateId")) Then g_state.StateId = CInt(dataReader("StateId"))
                If Not IsDBNull(dataReader("StateName")) Then g_state.StateName = CStr(dataReader("StateName"))
                If Not IsDBNull(dataReader("CreatedBy")) Then g_state.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then g_state.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifiedBy")) Then g_state.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then g_state.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                g_stateList.Add(g_state)
            End While
            Return g_stateList
        End Function

#Region "ToListOfObjects"

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_State)
            If (dt.Rows.Count = 0) Then
                Return Nothing
            Else
                Dim result As New List(Of g_State)()
                Dim columnsMap As New [g_State]()
                Dim properties As System.Reflection.PropertyInfo() = columnsMap.[GetType]().GetProperties()

                For iCount = 0 To dt.Rows.Count - 1
                    Dim row As DataRow = dt.Rows(iCount)
                    columnsMap = New [g_State]()
                    For Each propertyInfo As System.Reflection.PropertyInfo In properties
                        If row(propertyInfo.Name) Is DBNull.Value Then
                            propertyInfo.SetValue(columnsMap, Nothing, Nothing)
                        Else
                            propertyInfo.SetValue(columnsMap, row(propertyInfo.Name), Nothing)
                        End If
                    Next
                    result.Add(columnsMap)
                Next
                columnsMap = Nothing
                properties = Nothing
                Return result
            End If
        End Function

#End Region

#Region "ToDataTable"

        Public Shared Function ToDataTable(ByVal g_stateList As List(Of g_State)) As DataTable
            If (g_stateList.Count = 0) Then
                Return Nothing
            Else
                Dim row As DataRow
                Dim properties As System.Reflection.PropertyInfo() = g_stateList(0).[GetType]().GetProperties()
                Dim result As New DataTable()

                Dim index As Integer = 0
                While index < properties.Length
                    Dim propertyInfo As System.Reflection.PropertyInfo = properties(index)
                    If (propertyInfo.PropertyType.IsGenericType) Then
                        result.Columns.Add(New DataColumn(propertyInfo.Name, Type.[GetType](propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        result.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                    End If
                    index += 1
                End While

                index = 0
                While index < g_stateList.Count
                    Dim g_state As g_State = g_stateList(index)
                    row = result.NewRow()

                    For Each propertyInfo As System.Reflection.PropertyInfo In properties
                        If propertyInfo.GetValue(g_state, Nothing) Is Nothing Then
                            row(propertyInfo.Name) = DBNull.Value
                        Else
                            row(propertyInfo.Name) = propertyInfo.GetValue(g_state, Nothing)
                        End If
                    Next
                    result.Rows.Add(row)
                    index = index + 1
                End While
                row = Nothing
                properties = Nothing
                Return result
            End If
        End Function

#End Region

#End Region

    End Class

#End Region

End Namespace
