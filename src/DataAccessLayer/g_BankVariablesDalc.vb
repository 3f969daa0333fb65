#Region "Namespace References"

Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.Sql
#End Region

Namespace DataAccessLayer

''' <summary>
''' Data Access class for <see cref="g_BankVariables" />
''' </summary>
Public Class g_BankVariablesDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>

    Public Shared Sub Insert(g_bankvariables As g_BankVariables)

        Dim BankVariableId As Integer = 0
        Insert(g_bankvariables, Nothing, String.Empty, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, connectionStringName As String)
        Dim BankVariableId As Integer = 0
        Insert(g_bankvariables, Nothing, connectionStringName, BankVariableId)
    End Sub
    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="BankVariableId">BankVariableId to Inserted.</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, ByRef BankVariableId As Integer)

        Insert(g_bankvariables, Nothing, String.Empty, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, connectionStringName As String, ByRef BankVariableId As Integer)

        Insert(g_bankvariables, Nothing, connectionStringName, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    ''' <param name="BankVariableId">BankVariableId to Inserted.</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, transaction As DbTransaction, ByRef BankVariableId As Integer)

        Insert(g_bankvariables, transaction, String.Empty, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, transaction As DbTransaction, connectionStringName As String)

        Dim BankVariableId As Integer = 0
        Insert(g_bankvariables, transaction, connectionStringName, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, transaction As DbTransaction)

        Dim BankVariableId As Integer = 0
        Insert(g_bankvariables, transaction, String.Empty, BankVariableId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to insert.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    ''' <param name="BankVariableId">BankVariableId to Inserted.</param>
    Public Shared Sub Insert(g_bankvariables As g_BankVariables, transaction As DbTransaction, connectionStringName As String, ByRef BankVariableId As Integer)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim objectValue As Object
        Dim sqlQuery As New StringBuilder()

        sqlQuery.Append("insert into g_BankVariables(")

        sqlQuery.Append("[Name], [Value], [Description], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")

        sqlQuery.AppendFormat("{0}", db.BuildParameterName("Name"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Value"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("Description"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        sqlQuery.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())


        If g_bankvariables.Name IsNot Nothing Then
            objectValue = g_bankvariables.Name
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, objectValue)
        If g_bankvariables.Value IsNot Nothing Then
            objectValue = g_bankvariables.Value
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Value"), DbType.String, objectValue)
        If g_bankvariables.Description IsNot Nothing Then
            objectValue = g_bankvariables.Description
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, objectValue)
        If g_bankvariables.CreatedBy.HasValue Then
            objectValue = g_bankvariables.CreatedBy
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
        If g_bankvariables.CreatedOn.HasValue AndAlso g_bankvariables.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = g_bankvariables.CreatedOn
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
        If g_bankvariables.LastModifiedBy.HasValue Then
            objectValue = g_bankvariables.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
        If g_bankvariables.LastModifiedOn.HasValue AndAlso g_bankvariables.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = g_bankvariables.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
        Try
            If transaction Is Nothing Then
                BankVariableId = CInt(db.ExecuteScalar(cmd))
            Else
                BankVariableId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables) As Integer

        Return Update(g_bankvariables, Nothing, CType(Nothing, DbTransaction), String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, transaction As DbTransaction) As Integer

        Return Update(g_bankvariables, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Update(g_bankvariables, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates records in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="criteria">Additional criteria.</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, criteria As String) As Integer

        Return Update(g_bankvariables, criteria, CType(Nothing, DbTransaction), String.Empty)

    End Function

    ''' <summary>
    ''' Updates records in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, criteria As String, connectionStringName As String) As Integer

        Return Update(g_bankvariables, criteria, CType(Nothing, DbTransaction), connectionStringName)

    End Function

    ''' <summary>
    ''' Updates records in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, criteria As String, transaction As DbTransaction) As Integer

        Return Update(g_bankvariables, criteria, transaction, String.Empty)


    End Function

    ''' <summary>
    ''' Updates records in the g_BankVariables table.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to update.</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">DbTransaction to use.</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Update(g_bankvariables As g_BankVariables, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As New StringBuilder()

        If g_bankvariables.Name IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If

        If g_bankvariables.Value IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Value = {0}", db.BuildParameterName("Value"))
        End If

        If g_bankvariables.Description IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
        End If

        If g_bankvariables.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If g_bankvariables.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If g_bankvariables.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If g_bankvariables.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlQuery.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  BankVariableId = {0}", db.BuildParameterName("BankVariableId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlQuery.Insert(0, "update g_BankVariables set ")

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())

        If g_bankvariables.Name IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, g_bankvariables.Name)
        End If

        If g_bankvariables.Value IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Value"), DbType.String, g_bankvariables.Value)
        End If

        If g_bankvariables.Description IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Description"), DbType.String, g_bankvariables.Description)
        End If

        If g_bankvariables.CreatedBy IsNot Nothing Then
            If g_bankvariables.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_bankvariables.CreatedBy)
            End If
        End If

        If g_bankvariables.CreatedOn IsNot Nothing Then
            If g_bankvariables.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_bankvariables.CreatedOn)
            End If
        End If

        If g_bankvariables.LastModifiedBy IsNot Nothing Then
            If g_bankvariables.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_bankvariables.LastModifiedBy)
            End If
        End If

        If g_bankvariables.LastModifiedOn IsNot Nothing Then
            If g_bankvariables.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_bankvariables.LastModifiedOn)
            End If
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("BankVariableId"), DbType.Int32, g_bankvariables.BankVariableId)
        End If
        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes a record from the g_BankVariables table by its primary key.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to delete.</param>
    Public Shared Function Delete(g_bankvariables As g_BankVariables) As Integer

        Return Delete(g_bankvariables, Nothing, CType(Nothing, DbTransaction), String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the g_BankVariables table by its primary key.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to delete.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    Public Shared Function Delete(g_bankvariables As g_BankVariables, transaction As DbTransaction) As Integer

        Return Delete(g_bankvariables, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the g_BankVariables table by its primary key.
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to delete.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Delete(g_bankvariables As g_BankVariables, transaction As DbTransaction, connectionStringName As String) As Integer

        Return Delete(g_bankvariables, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes records from the g_BankVariables table
    ''' </summary>
    ''' <param name="criteria">Additional criteria.</param>
    Public Shared Function Delete(criteria As String) As Integer

        Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), String.Empty)


    End Function

    Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer

        Return Delete(Nothing, criteria, CType(Nothing, DbTransaction), connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes records from the g_BankVariables table
    ''' </summary>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer

        Return Delete(Nothing, criteria, transaction, String.Empty)


    End Function

    ''' <summary>
    ''' Deletes records from the g_BankVariables table
    ''' </summary>
    ''' <param name="g_bankvariables">g_BankVariables to delete.</param>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="transaction">DbTransaction to use</param>
    ''' <param name="connectionStringName">Name of the connection string to use</param>
    Public Shared Function Delete(g_bankvariables As g_BankVariables, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sqlQuery As New StringBuilder()

        sqlQuery.AppendFormat("delete from g_BankVariables")
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where BankVariableId =  {0}", db.BuildParameterName("BankVariableId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlQuery.ToString())
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("BankVariableId"), DbType.Int32, g_bankvariables.BankVariableId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Retrieves records from the g_BankVariables table.
    ''' </summary>
    ''' <param name="criteria">Additional criteria.</param>
    ''' <param name="connectionStringName">Connection String Name</param>
    ''' <returns>A list of g_BankVariables records.</returns>

    Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of g_BankVariables)

        Dim sql As String = "select * from g_BankVariables"

        If Not String.IsNullOrEmpty(criteria) Then
            sql += (" where " & criteria)
        End If


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Retrieves a collection of all the g_BankVariables records.
    ''' </summary>
    ''' <returns>A collection of g_BankVariables records.</returns>
    Public Shared Function Retrieve() As List(Of g_BankVariables)

        Return Retrieve(String.Empty, String.Empty)

    End Function

    Public Shared Function Retrieve(criteria As String) As List(Of g_BankVariables)

        Return Retrieve(criteria, String.Empty)

    End Function

    Public Shared Function RetrieveByKey(bankvariableid As Integer) As g_BankVariables
        Return RetrieveByKey(bankvariableid, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieves a single record from the g_BankVariables table by its primary key.
    ''' </summary>
    ''' <returns>A single record of g_BankVariables.</returns>
    Public Shared Function RetrieveByKey(bankvariableid As Integer, connectionStringName As String) As g_BankVariables

        Dim retrieved As List(Of g_BankVariables) = Retrieve(String.Format("BankVariableId = {0}", bankvariableid), connectionStringName)
        If retrieved.Count = 0 Then
            Return Nothing
        End If
        Return retrieved(0)

    End Function


#End Region

#Region "List Conversion Methods"

    ''' <summary>
    ''' Build List from IDataReader
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns>List</returns>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of g_BankVariables)

        Dim retList As New List(Of g_BankVariables)()
        Dim g_bankvariables As g_BankVariables
        While dataReader.Read()

            g_bankvariables = New g_BankVariables
            If Not IsDBNull(dataReader("BankVariableId")) Then g_bankvariables.BankVariableId = DirectCast(dataReader("BankVariableId"), Integer)
            If Not IsDBNull(dataReader("Name")) Then g_bankvariables.Name = dataReader("Name").ToString()
            If Not IsDBNull(dataReader("Value")) Then g_bankvariables.Value = dataReader("Value").ToString()
            If Not IsDBNull(dataReader("Description")) Then g_bankvariables.Description = dataReader("Description").ToString()
            If Not IsDBNull(dataReader("CreatedBy")) Then g_bankvariables.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then g_bankvariables.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then g_bankvariables.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then g_bankvariables.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            retList.Add(g_bankvariables)
        End While
        Return retList

    End Function

    ''' <summary>
    ''' Alternative DAL method.
    ''' </summary>
    ''' <param name="dt">DataTable to convert to List of g_BankVariables</param>
    ''' <returns>List of g_BankVariables</returns>
    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_BankVariables)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim retlist As New List(Of g_BankVariables)()
        Dim g_bankvariables As New g_BankVariables()

        Dim props As System.Reflection.PropertyInfo() = g_bankvariables.[GetType]().GetProperties()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < dt.Rows.Count
            dr = dt.Rows(i)
            g_bankvariables = New g_BankVariables()

            For Each p As System.Reflection.PropertyInfo In props

                If dr(p.Name) Is DBNull.Value Then
                    p.SetValue(g_bankvariables, Nothing, Nothing)
                Else
                    p.SetValue(g_bankvariables, dr(p.Name), Nothing)
                End If

            Next

            retlist.Add(g_bankvariables)
            i += 1
        End While
        g_bankvariables = Nothing
        props = Nothing
        Return retlist

    End Function

    ''' <summary>
    ''' Alternative DAL Method
    ''' </summary>
    ''' <param name="g_bankvariablesList">List to convert to a DataTable</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(g_bankvariablesList As List(Of g_BankVariables)) As DataTable

        If g_bankvariablesList.Count = 0 Then
            Return Nothing
        End If

        Dim props As System.Reflection.PropertyInfo() = g_bankvariablesList(0).[GetType]().GetProperties()

        Dim retTable As New DataTable()

        Dim i As Integer = 0
        While i < props.Length

            Dim p As System.Reflection.PropertyInfo = props(i)
            If p.PropertyType.IsGenericType Then
                retTable.Columns.Add(New DataColumn(p.Name, Type.[GetType](p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                retTable.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If

            i += 1
        End While
        Dim row As DataRow
        Dim g_bankvariables As g_BankVariables

        i = 0
        While i < g_bankvariablesList.Count
            g_bankvariables = g_bankvariablesList(i)
            row = retTable.NewRow()

            For Each p As System.Reflection.PropertyInfo In props

                If p.GetValue(g_bankvariables, Nothing) Is Nothing Then
                    row(p.Name) = DBNull.Value
                Else
                    row(p.Name) = p.GetValue(g_bankvariables, Nothing)
                End If

            Next
            retTable.Rows.Add(row)
            i += 1
        End While
        row = Nothing
        props = Nothing
        Return retTable

    End Function

#End Region

End Class
End Namespace
