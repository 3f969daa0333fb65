Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports System.Text
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' DalcBase class for table: b_CustRptSessionObjects
    ''' </summary>
    Public Class b_CustRptSessionObjectsDalc

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects)

            Insert(b_custrptsessionobjects, Nothing, String.Empty, Nothing)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal connectionStringName As String)

            Insert(b_custrptsessionobjects, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a return CustRptSessionObjId parameter to return PK.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByRef CustRptSessionObjId As Integer)

            Insert(b_custrptsessionobjects, Nothing, String.Empty, CustRptSessionObjId)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a return CustRptSessionObjId parameter to return PK.
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal connectionStringName As String, ByRef CustRptSessionObjId As Integer)

            Insert(b_custrptsessionobjects, Nothing, connectionStringName, CustRptSessionObjId)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database,
        ''' uses a return CustRptSessionObjId parameter to return PK.
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction, ByRef CustRptSessionObjId As Integer)

            Insert(b_custrptsessionobjects, transaction, String.Empty, CustRptSessionObjId)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Insert(b_custrptsessionobjects, transaction, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction)

            Insert(b_custrptsessionobjects, transaction, String.Empty, Nothing)

        End Sub
        ''' <summary>
        ''' Save: inserts a b_CustRptSessionObjects object in the database.
        ''' uses a specific connection to the database,
        ''' uses a specific transaction to execute the command,
        ''' uses a return CustRptSessionObjId parameter to return PK.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustRptSessionObjId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sb As StringBuilder = Nothing
            Dim param As Object = Nothing

            sb = New StringBuilder()
            sb.Append("insert into b_CustRptSessionObjects(")
            sb.Append("[Description], [IsRender]")
            sb.Append(") values( ")
            sb.AppendFormat("{0}", db.BuildParameterName("Description"))
            sb.AppendFormat(", {0}", db.BuildParameterName("IsRender"))

            sb.Append(")")

            sb.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sb.ToString())
            If b_custrptsessionobjects.Description IsNot Nothing Then
                param = b_custrptsessionobjects.Description
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, param)
            If b_custrptsessionobjects.IsRender IsNot Nothing Then
                param = b_custrptsessionobjects.IsRender
            Else
                param = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsRender"), DbType.[Boolean], param)

            Try
                If transaction Is Nothing Then
                    CustRptSessionObjId = db.ExecuteScalar(dbCommand)
                Else
                    CustRptSessionObjId = db.ExecuteScalar(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub
        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects) As Integer

            Return Update(b_custrptsessionobjects, Nothing, Nothing, String.Empty)

        End Function


        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database,
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction) As Integer

            Return Update(b_custrptsessionobjects, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database,
        ''' uses a specific transaction to execute the command,
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Update(b_custrptsessionobjects, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database.
        ''' uses a filter criteria to identify the row to update.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal criteria As String) As Integer

            Return Update(b_custrptsessionobjects, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database.
        ''' uses a specific connection to the database,
        ''' uses a filter criteria to identify the row to update.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(b_custrptsessionobjects, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database,
        ''' uses a specific transaction to execute the command,
        ''' uses a filter criteria to identify the row to update.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(b_custrptsessionobjects, criteria, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' Save: updates a b_CustRptSessionObjects object in the database,
        ''' uses a specific connection to the database,
        ''' uses a specific transaction to execute the command,
        ''' uses a filter criteria to identify the row to update.
        ''' </summary>
        Public Shared Function Update(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand = Nothing
            Dim sb As StringBuilder = Nothing
            Dim param As Object = Nothing

            sb = New StringBuilder()

            If b_custrptsessionobjects.Description IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
            End If
            If b_custrptsessionobjects.IsRender IsNot Nothing Then
                If Not String.IsNullOrEmpty(sb.ToString()) Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("IsRender = {0}", db.BuildParameterName("IsRender"))
            End If
            If sb.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat("  where  CustRptSessionObjId = {0}", db.BuildParameterName("CustRptSessionObjId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            sb.Insert(0, "update b_CustRptSessionObjects set ")

            dbCommand = db.GetSqlStringCommand(sb.ToString())

            If b_custrptsessionobjects.Description IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, b_custrptsessionobjects.Description)
            End If
            If b_custrptsessionobjects.IsRender IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsRender"), DbType.[Boolean], b_custrptsessionobjects.IsRender)
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustRptSessionObjId"), DbType.Int32, b_custrptsessionobjects.CustRptSessionObjId)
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
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return affectedRows

        End Function
        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with Primary Keys.
        ''' </summary>
        Public Shared Function Delete(ByVal b_custrptsessionobjects As b_CustRptSessionObjects) As Integer

            Return Delete(b_custrptsessionobjects, Nothing, Nothing, String.Empty)

        End Function


        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with Primary Keys.
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Function Delete(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction) As Integer

            Return Delete(b_custrptsessionobjects, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with Primary Keys.
        ''' uses a specific transaction to execute the command,
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Function Delete(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(b_custrptsessionobjects, Nothing, transaction, connectionStringName)

        End Function


        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with a specific filter criteria.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function


        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with a specific filter criteria.
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function


        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with a specific filter criteria.
        ''' uses a specific transaction to execute the command.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' Delete: Deletes a b_CustRptSessionObjects object from database 
        ''' by filtering with a specific filter criteria.
        ''' uses a specific transaction to execute the command,
        ''' uses a specific connection to the database.
        ''' </summary>
        Public Shared Function Delete(ByVal b_custrptsessionobjects As b_CustRptSessionObjects, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand = Nothing
            Dim sb As StringBuilder = New StringBuilder()

            sb.AppendFormat("delete from {0}", "b_CustRptSessionObjects")
            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where {0} =  {1}", "CustRptSessionObjId", db.BuildParameterName("CustRptSessionObjId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sb.ToString())

            If String.IsNullOrEmpty(criteria) Then

                db.AddInParameter(dbCommand, db.BuildParameterName("CustRptSessionObjId"), DbType.Int32, b_custrptsessionobjects.CustRptSessionObjId)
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
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return affectedRows

        End Function

        ''' <summary>
        ''' Selects records from the b_CustRptSessionObjects table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_CustRptSessionObjects)

            Dim sql = "select * from b_CustRptSessionObjects"
            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try


                dataReader = db.ExecuteReader(CommandType.Text, sql)

                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally

                If Not (dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then

                    dataReader.Close()

                End If


            End Try

        End Function
        ''' <summary>
        ''' Selects all records from the b_CustRptSessionObjects table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_CustRptSessionObjects)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        ''' <summary>
        ''' Selects records from the b_CustRptSessionObjects table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_CustRptSessionObjects)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Selects a single record from the b_CustRptSessionObjects table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal custrptsessionobjid As Integer, ByVal connectionStringName As String) As b_CustRptSessionObjects


            Dim b_custrptsessionobjectsList As List(Of b_CustRptSessionObjects) = Retrieve(String.Format("CustRptSessionObjId = {0}", custrptsessionobjid), connectionStringName)

            Dim b_custrptsessionobjects As b_CustRptSessionObjects

            If b_custrptsessionobjectsList.Count = 0 Then
                b_custrptsessionobjects = Nothing
            Else
                b_custrptsessionobjects = b_custrptsessionobjectsList.Item(0)
            End If

            Return b_custrptsessionobjects

        End Function
        ''' <summary>
        ''' Selects a single record from the b_CustRptSessionObjects table by its primary key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal custrptsessionobjid As Integer) As b_CustRptSessionObjects
            Return RetrieveByKey(custrptsessionobjid, String.Empty)
        End Function


        ''' <summary>
        ''' Creates a List of b_CustRptSessionObjects objects from a DbDataReader.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_CustRptSessionObjects)

            Dim b_custrptsessionobjects As b_CustRptSessionObjects
            Dim b_custrptsessionobjectsList As List(Of b_CustRptSessionObjects) = New List(Of b_CustRptSessionObjects)()

            While dataReader.Read()

                b_custrptsessionobjects = New b_CustRptSessionObjects()

                If Not IsDBNull(dataReader("CustRptSessionObjId")) Then
                    b_custrptsessionobjects.CustRptSessionObjId = CInt(dataReader("CustRptSessionObjId"))
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    b_custrptsessionobjects.Description = CStr(dataReader("Description"))
                End If
                If Not IsDBNull(dataReader("IsRender")) Then
                    b_custrptsessionobjects.IsRender = CBool(dataReader("IsRender"))
                End If

                b_custrptsessionobjectsList.Add(b_custrptsessionobjects)

            End While

            Return b_custrptsessionobjectsList


        End Function
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_CustRptSessionObjects)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim b_custrptsessionobjectsList As New List(Of b_CustRptSessionObjects)()
            Dim b_custrptsessionobjects As New b_CustRptSessionObjects()
            Dim properties() As System.Reflection.PropertyInfo = b_custrptsessionobjects.[GetType]().GetProperties()
            Dim dr As DataRow
            Dim pi As PropertyInfo

            For cnt As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(cnt)
                b_custrptsessionobjects = New b_CustRptSessionObjects()
                For Each pi In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(b_custrptsessionobjects, Nothing, Nothing)
                    Else
                        pi.SetValue(b_custrptsessionobjects, dr(pi.Name), Nothing)
                    End If
                Next
                b_custrptsessionobjectsList.Add(b_custrptsessionobjects)
            Next
            b_custrptsessionobjects = Nothing
            properties = Nothing
            Return b_custrptsessionobjectsList
        End Function

        Public Shared Function ToDataTable(ByVal b_custrptsessionobjectsList As List(Of b_CustRptSessionObjects)) As DataTable

            If b_custrptsessionobjectsList.Count = 0 Then
                Return Nothing
            End If

            Dim properties As System.Reflection.PropertyInfo() = b_custrptsessionobjectsList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow
            Dim cnt As Integer = 0
            While cnt < properties.Length
                Dim pi As PropertyInfo = properties(cnt)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
                cnt += 1
            End While

            cnt = 0

            While cnt < b_custrptsessionobjectsList.Count
                Dim b_custrptsessionobjects As b_CustRptSessionObjects = b_custrptsessionobjectsList(cnt)
                dr = dt.NewRow()

                For Each pi As PropertyInfo In properties
                    If pi.GetValue(b_custrptsessionobjects, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(b_custrptsessionobjects, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
                cnt += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt

        End Function


    End Class
End Namespace
