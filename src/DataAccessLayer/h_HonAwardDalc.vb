Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' The data access class responsible for database interactions pertaining
''' to the table [h_HonAward]
''' </summary>
Public Class h_HonAwardDalc

#Region "Methods"


    ''' <summary>
    ''' This method performs the database insert statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>

    Public Shared Sub Insert(ByVal h_honaward As h_HonAward)
        Dim HonAwardId As Integer = 0
        Insert(h_honaward, Nothing, String.Empty, HonAwardId)
    End Sub

    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal connectionStringName As String)
        Dim HonAwardId As Integer = 0
        Insert(h_honaward, Nothing, connectionStringName, HonAwardId)
    End Sub


    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByRef HonAwardId As Integer)
        Insert(h_honaward, Nothing, String.Empty, HonAwardId)
    End Sub

    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal connectionStringName As String, ByRef HonAwardId As Integer)
        Insert(h_honaward, Nothing, connectionStringName, HonAwardId)
    End Sub


    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction, ByRef HonAwardId As Integer)
        Insert(h_honaward, transaction, String.Empty, HonAwardId)
    End Sub

    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim HonAwardId As Integer = 0
        Insert(h_honaward, transaction, connectionStringName, HonAwardId)
    End Sub


    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction)
        Dim HonAwardId As Integer = 0
        Insert(h_honaward, transaction, String.Empty, HonAwardId)
    End Sub


    ''' <summary>
    ''' This method performs the database insert statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="transaction">The transaction to execute these insert statements under</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Sub Insert(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef HonAwardId As Integer)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim htInputParams As Object

        Dim sbFields As New StringBuilder
        sbFields.Append("insert into h_HonAward(")
        sbFields.Append("[HonAwardDesc], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sbFields.Append(") values( ")
        sbFields.AppendFormat("{0}", db.BuildParameterName("HonAwardDesc"))
        sbFields.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sbFields.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sbFields.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sbFields.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sbFields.Append(")")
        sbFields.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sbFields.ToString)

        If Not h_honaward.HonAwardDesc Is Nothing Then
            htInputParams = h_honaward.HonAwardDesc
        Else
            ' Substitute to DBNull
            htInputParams = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("HonAwardDesc"), DbType.String, htInputParams)

        If h_honaward.CreatedBy.HasValue Then
            htInputParams = h_honaward.CreatedBy
        Else
            ' Substitute to DBNull
            htInputParams = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, htInputParams)

        If h_honaward.CreatedOn.HasValue AndAlso h_honaward.CreatedOn.Value <> DateTime.MinValue Then
            htInputParams = h_honaward.CreatedOn
        Else
            ' Substitute to DBNull
            htInputParams = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, htInputParams)

        If h_honaward.LastModifiedBy.HasValue Then
            htInputParams = h_honaward.LastModifiedBy
        Else
            ' Substitute to DBNull
            htInputParams = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, htInputParams)

        If h_honaward.LastModifiedOn.HasValue AndAlso h_honaward.LastModifiedOn.Value <> DateTime.MinValue Then
            htInputParams = h_honaward.LastModifiedOn
        Else
            ' Substitute to DBNull
            htInputParams = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, htInputParams)

        'Execute the query
        Try
            If transaction Is Nothing Then
                HonAwardId = CInt(db.ExecuteScalar(dbCommand))
            Else
                HonAwardId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward) As Integer
        Return Update(h_honaward, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="transaction">The transaction to execute these update statements under</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction) As Integer
        Return Update(h_honaward, Nothing, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="transaction">The transaction to execute these update statements under</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(h_honaward, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be updated</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal criteria As String) As Integer
        Return Update(h_honaward, criteria, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be updated</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(h_honaward, criteria, Nothing, connectionStringName)
    End Function


    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be updated</param>
    ''' <param name="transaction">The transaction to execute these update statements under</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(h_honaward, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' This method performs the database update statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that acts as a DTO for passing column values</param>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be updated</param>
    ''' <param name="transaction">The transaction to execute these update statements under</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Update(ByVal h_honaward As h_HonAward, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sbFields As New StringBuilder
        If Not h_honaward.HonAwardDesc Is Nothing Then
            If Not String.IsNullOrEmpty(sbFields.ToString()) Then
                sbFields.Append(", ")
            End If

            sbFields.AppendFormat("HonAwardDesc = {0}", db.BuildParameterName("HonAwardDesc"))
        End If

        If h_honaward.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sbFields.ToString()) Then
                sbFields.Append(", ")
            End If

            sbFields.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If h_honaward.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sbFields.ToString()) Then
                sbFields.Append(", ")
            End If

            sbFields.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If h_honaward.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sbFields.ToString()) Then
                sbFields.Append(", ")
            End If

            sbFields.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If h_honaward.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sbFields.ToString()) Then
                sbFields.Append(", ")
            End If

            sbFields.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sbFields.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sbFields.AppendFormat("  where  HonAwardId = {0}", db.BuildParameterName("HonAwardId"))
        Else
            sbFields.AppendFormat(" where {0}", criteria)
        End If
        sbFields.Insert(0, "update h_HonAward set ")

        dbCommand = db.GetSqlStringCommand(sbFields.ToString())

        If Not h_honaward.HonAwardDesc Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HonAwardDesc"), DbType.String, h_honaward.HonAwardDesc)
        End If

        If h_honaward.CreatedBy.HasValue Then
            If h_honaward.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_honaward.CreatedBy)
            End If
        End If

        If h_honaward.CreatedOn.HasValue Then
            If h_honaward.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_honaward.CreatedOn)
            End If
        End If

        If h_honaward.LastModifiedBy.HasValue Then
            If h_honaward.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_honaward.LastModifiedBy)
            End If
        End If

        If h_honaward.LastModifiedOn.HasValue Then
            If h_honaward.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_honaward.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HonAwardId"), DbType.Int32, h_honaward.HonAwardId)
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
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return affectedRows

    End Function

    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that is used as a search criteria to identify the row to be deleted</param>

    Public Shared Function Delete(ByVal h_honaward As h_HonAward) As Integer
        Return Delete(h_honaward, Nothing, Nothing, String.Empty)
    End Function


    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that is used as a search criteria to identify the row to be deleted</param>
    ''' <param name="transaction">The transaction to execute these delete statements under.</param>
    Public Shared Function Delete(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction) As Integer
        Return Delete(h_honaward, Nothing, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that is used as a search criteria to identify the row to be deleted</param>
    ''' <param name="transaction">The transaction to execute these delete statements under.</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Delete(ByVal h_honaward As h_HonAward, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(h_honaward, Nothing, transaction, connectionStringName)
    End Function


    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be deleted</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be deleted</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be deleted</param>
    ''' <param name="transaction">The transaction to execute these delete statements under.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method performs the database delete statement for table - [h_HonAward]
    ''' </summary>
    ''' <param name="h_honaward">The h_HonAwardObject that is used as a search criteria to identify the row to be deleted</param>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be deleted</param>
    ''' <param name="transaction">The transaction to execute these delete statements under.</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    Public Shared Function Delete(ByVal h_honaward As h_HonAward, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sbFields As New StringBuilder
        sbFields.AppendFormat("delete from h_HonAward")
        If String.IsNullOrEmpty(criteria) Then
            sbFields.AppendFormat(" where HonAwardId =  {0}", db.BuildParameterName("HonAwardId"))
        Else
            sbFields.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sbFields.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("HonAwardId"), DbType.Int32, h_honaward.HonAwardId)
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
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return affectedRows

    End Function


    ''' <summary>
    ''' This method performs the database query using the user defined where clause.
    ''' </summary>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be returned</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    ''' <returns>List of h_HonAward found in the database</returns>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_HonAward)

        Dim sqlQuery As String = "select * from h_HonAward"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlQuery += " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = db.ExecuteReader(CommandType.Text, sqlQuery)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Release resources
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' This method performs the database query returning all rows.
    ''' </summary>
    ''' <returns>List of h_HonAward found in the database</returns>
    Public Shared Function Retrieve() As List(Of h_HonAward)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    ''' <summary>
    ''' This method performs the database query using the user defined where clause.
    ''' </summary>
    ''' <param name="criteria">The User defined where clause that would identify the rows to be returned</param>
    ''' <returns>List of h_HonAward found in the database</returns>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_HonAward)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method performs the database query using the primary key to return a single row.
    ''' </summary>
    ''' <param name="honawardid">Primary key column</param>
    ''' <param name="connectionStringName">The connection string to use to connect to the datastore</param>
    ''' <returns>The h_HonAward found in the database, or Nothing</returns>
    Public Shared Function RetrieveByKey(ByVal honawardid As Int32, ByVal connectionStringName As String) As h_HonAward
        Dim objectList As List(Of h_HonAward) = Retrieve(String.Format("HonAwardId = {0}", honawardid), connectionStringName)

        If objectList.Count = 0 Then
            Return Nothing
        End If

        Return objectList(0)
    End Function

    ''' <summary>
    ''' This method performs the database query using the primary key to return a single row.
    ''' </summary>
    ''' <param name="honawardid">Primary key column</param>
    ''' <returns>The h_HonAward found in the database, or Nothing</returns>
    Public Shared Function RetrieveByKey(ByVal honawardid As Int32) As h_HonAward
        Return RetrieveByKey(honawardid, String.Empty)
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_HonAward)

        Dim objectList As New List(Of h_HonAward)
        Dim objectInstance As h_HonAward

        While dataReader.Read()
            objectInstance = New h_HonAward()
            If Not IsDBNull(dataReader("HonAwardId")) Then
                objectInstance.HonAwardId = CInt(dataReader("HonAwardId"))
            End If
            If Not IsDBNull(dataReader("HonAwardDesc")) Then
                objectInstance.HonAwardDesc = CStr(dataReader("HonAwardDesc"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                objectInstance.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                objectInstance.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                objectInstance.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                objectInstance.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            objectList.Add(objectInstance)
        End While

        Return objectList

    End Function

    ''' <summary>
    ''' Converts datatable to list object
    ''' </summary>
    ''' <returns>Returns list object</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_HonAward)
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim objList As List(Of h_HonAward) = New List(Of h_HonAward)
            Dim obj As h_HonAward = New h_HonAward()
            Dim dr As DataRow
            Dim properties As System.Reflection.PropertyInfo() = obj.[GetType]().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                obj = New h_HonAward()

                For Each pi As System.Reflection.PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(obj, Nothing, Nothing)
                    Else
                        pi.SetValue(obj, dr(pi.Name), Nothing)
                    End If

                Next

                objList.Add(obj)
            Next

            obj = Nothing
            properties = Nothing
            Return objList
        End If

    End Function

    ''' <summary>
    ''' Converts list object to Datatable object
    ''' </summary>
    ''' <returns>Returns table object</returns>
    Public Shared Function ToDataTable(ByVal h_honawardList As List(Of h_HonAward)) As DataTable
        If h_honawardList.Count = 0 Then
            Return Nothing
        Else
            Dim properties As System.Reflection.PropertyInfo() = h_honawardList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()

            Dim i As Integer = 0
            While i < properties.Length
                Dim pi As System.Reflection.PropertyInfo = properties(i)
                If pi.PropertyType.IsGenericType = True Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString.Substring((pi.PropertyType.ToString.IndexOf("[")), (pi.PropertyType.ToString.Length) - (pi.PropertyType.ToString.IndexOf("["))).Replace("[", "").Replace("]", ""), False, True)))
                    i += 1
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    i += 1
                End If
            End While

            Dim h_honaward As h_HonAward
            Dim dr As DataRow
            i = 0
            While i < h_honawardList.Count
                h_honaward = h_honawardList(i)
                dr = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In properties
                    If pi.GetValue(h_honaward, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(h_honaward, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End If

    End Function
#End Region


End Class

End Namespace
