#Region " Namespaces References "

Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Data Access Logic for g_Step
    ''' </summary>
    Public Class g_StepDalc

        ''' <summary>
        ''' This method inserts a record into g_Step.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step)
            Insert(g_step, Nothing, String.Empty, 0)
        End Sub


        ''' <summary>
        ''' This method inserts a record into g_Step using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal connectionStringName As String)
            Insert(g_step, Nothing, connectionStringName, 0)
        End Sub


        ''' <summary>
        ''' This method inserts a record into g_Step and returns the specifieds StepId.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByRef StepId As Int32)
            Insert(g_step, Nothing, String.Empty, StepId)
        End Sub


        ''' <summary>
        ''' This method inserts a record into g_Step using a database that is find in the connection string name and returns the specifieds StepId.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal connectionStringName As String, ByRef StepId As Int32)
            Insert(g_step, Nothing, connectionStringName, StepId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into g_Step within a transaction and returns the specified StepId.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal transaction As DbTransaction, ByRef StepId As Int32)
            Insert(g_step, transaction, String.Empty, StepId)
        End Sub

        ''' <summary>
        ''' This method inserts a record into g_Step within a transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(g_step, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into g_Step within a transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal transaction As DbTransaction)
            Insert(g_step, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        ''' This method inserts a record into g_Step within a transaction using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Sub Insert(ByVal g_step As g_Step, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StepId As Int32)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into g_Step(")
            sqlCommand.Append("[StepNumber], [Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("StepNumber"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Description"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim objectValue As Object

            If g_step.StepNumber.HasValue Then
                objectValue = g_step.StepNumber
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("StepNumber"), DbType.Int32, objectValue)

            If Not (g_step.Description Is Nothing) Then
                objectValue = g_step.Description
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, objectValue)

            If g_step.CreatedBy.HasValue Then
                objectValue = g_step.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)

            If g_step.CreatedOn.HasValue AndAlso g_step.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = g_step.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)

            If g_step.LastModifiedBy.HasValue Then
                objectValue = g_step.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)

            If g_step.LastModifiedOn.HasValue AndAlso g_step.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = g_step.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)

            Try
                If transaction Is Nothing Then
                    StepId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    StepId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch ex As Exception
                ' some error occured. Bubble it to caller and encapsulate Exception object
                Throw ex
            Finally
                ' Release the connection.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub


        ''' <summary>
        ''' This method updates a record in the g_Step table.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step) As Int32
            Return Update(g_step, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step table within a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal transaction As DbTransaction) As Int32
            Return Update(g_step, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step table within a transaction using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(g_step, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step based on a certain criteria.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal criteria As String) As Int32
            Return Update(g_step, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step based on a certain criteria using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Update(g_step, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step  based on a certain criteria within a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Update(g_step, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method updates a record in the g_Step table based on a certain criteria within a transaction using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Update(ByVal g_step As g_Step, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            If g_step.StepNumber.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("StepNumber = {0}", db.BuildParameterName("StepNumber"))
            End If

            If Not (g_step.Description Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If

            If g_step.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If g_step.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If g_step.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If g_step.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  StepId = {0}", db.BuildParameterName("StepId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand.Insert(0, "update g_Step set ")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


            If g_step.StepNumber.HasValue Then
                If g_step.StepNumber.Value = System.Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("StepNumber"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("StepNumber"), DbType.Int32, g_step.StepNumber)
                End If
            End If

            If Not (g_step.Description Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, g_step.Description)
            End If

            If g_step.CreatedBy.HasValue Then
                If g_step.CreatedBy.Value = System.Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_step.CreatedBy)
                End If
            End If

            If g_step.CreatedOn.HasValue Then
                If g_step.CreatedOn.Value = System.DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_step.CreatedOn)
                End If
            End If

            If g_step.LastModifiedBy.HasValue Then
                If g_step.LastModifiedBy.Value = System.Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_step.LastModifiedBy)
                End If
            End If

            If g_step.LastModifiedOn.HasValue Then
                If g_step.LastModifiedOn.Value = System.DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_step.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, g_step.StepId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                ' some error occured. Bubble it to caller and encapsulate Exception object
                Throw ex
            Finally
                ' Release the connection.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' This method deletes a record from the g_Step table.
        ''' </summary>
        Public Shared Function Delete(ByVal g_step As g_Step) As Int32
            Return Delete(g_step, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_Step table within a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal g_step As g_Step, ByVal transaction As DbTransaction) As Int32
            Return Delete(g_step, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_Step table within a transaction using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Delete(ByVal g_step As g_Step, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(g_step, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_Step.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_Step using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This method deletes a record from the g_Step within a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This method deletes records from the g_Step table based on a certain criteria within a transaction using a database that is find in the connection string name.
        ''' </summary>
        Public Shared Function Delete(ByVal g_step As g_Step, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            sqlCommand.AppendFormat("delete from g_Step")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where StepId =  {0}", db.BuildParameterName("StepId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, g_step.StepId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                ' some error occured. Bubble it to caller and encapsulate Exception object
                Throw ex
            Finally
                ' Release the connection.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' This method retrieves all the records in the g_Step table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_Step)
            Dim sqlCommand As String = "select * from g_Step"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = sqlCommand + " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                If (Not (dataReader) Is Nothing) AndAlso (Not (dataReader.IsClosed)) Then
                    dataReader.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' This method retrieves all the records in the g_Step table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of g_Step)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This method retrieves all the records in the g_Step table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_Step)
            Return Retrieve(criteria, String.Empty)
        End Function


        Public Shared Function RetrieveByKey(ByVal stepid As Int32, ByVal connectionStringName As String) As g_Step
            Dim g_stepList As List(Of g_Step) = Retrieve(String.Format("StepId = {0}", stepid), connectionStringName)

            If g_stepList.Count = 0 Then
                Return Nothing
            End If

            Return g_stepList(0)
        End Function


        Public Shared Function RetrieveByKey(ByVal stepid As Int32) As g_Step
            Return RetrieveByKey(stepid, String.Empty)
        End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_Step)
            Dim g_stepList As New List(Of g_Step)

            While dataReader.Read()
                Dim g_step As New g_Step
                If Not Information.IsDBNull(dataReader("StepId")) Then
                    g_step.StepId = CInt(dataReader("StepId"))
                End If
                If Not Information.IsDBNull(dataReader("StepNumber")) Then
                    g_step.StepNumber = CInt(dataReader("StepNumber"))
                End If
                If Not Information.IsDBNull(dataReader("Description")) Then
                    g_step.Description = CStr(dataReader("Description"))
                End If
                If Not Information.IsDBNull(dataReader("CreatedBy")) Then
                    g_step.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not Information.IsDBNull(dataReader("CreatedOn")) Then
                    g_step.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not Information.IsDBNull(dataReader("LastModifiedBy")) Then
                    g_step.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not Information.IsDBNull(dataReader("LastModifiedOn")) Then
                    g_step.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                g_stepList.Add(g_step)
            End While

            Return g_stepList
        End Function


        ''' <summary>
        ''' Converts a dataTable to list of objects
        ''' </summary>
        ''' <param name="dt">datatable</param>
        ''' <returns>g_Step list</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_Step)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim g_stepList As New List(Of g_Step)
            Dim g_step As New g_Step
            Dim propertyInfoList As PropertyInfo() = g_step.GetType().GetProperties()
            Dim dr As DataRow
            For index As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(index)
                g_step = New g_Step
                For Each propertyInfo As PropertyInfo In propertyInfoList
                    If dr(propertyInfo.Name) Is DBNull.Value Then
                        propertyInfo.SetValue(g_step, Nothing, Nothing)
                    Else
                        propertyInfo.SetValue(g_step, dr(propertyInfo.Name), Nothing)
                    End If
                Next
                g_stepList.Add(g_step)
            Next
            g_step = Nothing
            propertyInfoList = Nothing
            Return g_stepList
        End Function

        ''' <summary>
        ''' converts a list of objects into data table
        ''' </summary>
        ''' <param name="g_stepList"></param>
        ''' <returns>datatable</returns>
        Public Shared Function ToDataTable(ByVal g_stepList As List(Of g_Step)) As DataTable
            If g_stepList.Count = 0 Then
                Return Nothing
            End If
            Dim propertyInfoList As PropertyInfo() = g_stepList(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            For index As Integer = 0 To propertyInfoList.Length - 1
                Dim propertyInfo As PropertyInfo = propertyInfoList(index)
                If propertyInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, Type.[GetType](propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
            Next

            Dim dr As DataRow
            For index As Integer = 0 To g_stepList.Count - 1
                Dim g_step As g_Step = g_stepList(index)
                dr = dt.NewRow
                For Each propertyInfo As PropertyInfo In propertyInfoList
                    If propertyInfo.GetValue(g_step, Nothing) Is Nothing Then
                        dr(propertyInfo.Name) = DBNull.Value
                    Else
                        dr(propertyInfo.Name) = propertyInfo.GetValue(g_step, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            propertyInfoList = Nothing
            Return dt
        End Function
    End Class

End Namespace
