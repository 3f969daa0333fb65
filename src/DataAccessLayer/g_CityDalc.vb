Imports System.IO
Imports System.Text
Imports System.Reflection
Imports System.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common

Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data-access helpers for g_City. Each call creates its Database from the named
    ''' connection string, or from ConfigManager.ConnectionStringName when the name is Nothing or
    ''' empty. When a transaction is passed, the command runs on it and its connection is left to
    ''' the caller.
    ''' </summary>
    Public Class g_CityDalc
#Region "Custom Methods"
#Region "Insert Overloads"


        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City)
            ' The generated identity is written here and then dropped. Use an overload with a
            ' ByRef CityId to get it back.
            Dim identityVal As Integer = 0
            Insert(g_city, DirectCast(Nothing, DbTransaction), [String].Empty, identityVal)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal connectionStringName As [String])
            Dim identityVal As Integer = 0
            Insert(g_city, DirectCast(Nothing, DbTransaction), connectionStringName, identityVal)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="CityId">Identity value of the record inserted into the database.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByRef CityId As Integer)
            Insert(g_city, DirectCast(Nothing, DbTransaction), [String].Empty, CityId)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="CityId">Identity value of the record inserted into the database.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal connectionStringName As [String], ByRef CityId As Integer)
            Insert(g_city, DirectCast(Nothing, DbTransaction), connectionStringName, CityId)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="CityId">Identity value of the record inserted into the database.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction, ByRef CityId As Integer)
            Insert(g_city, transaction, [String].Empty, CityId)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction, ByVal connectionStringName As [String])
            Dim identityVal As Integer = 0
            Insert(g_city, transaction, connectionStringName, identityVal)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction)
            Dim identityVal As Integer = 0
            Insert(g_city, transaction, [String].Empty, identityVal)
        End Sub

        ''' <summary>
        ''' Inserts a g_City record into the database.
        ''' </summary>
        ''' <remarks>Insert a record into the g_City table.</remarks>
        ''' <param name="g_city">g_City object to insert into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        ''' <param name="CityId">Identity value of the record inserted into the database.</param>
        Public Shared Sub Insert(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction, ByVal connectionStringName As [String], ByRef CityId As Integer)
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder

            ' CityId is left out of the column list because the database assigns the identity.
            sqlQuery.Append("insert into g_City(")

            sqlQuery.Append("[StateId], [CityName], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")


            sqlQuery.Append(") values( ")

            ' Each placeholder comes from BuildParameterName, and the same call names the matching
            ' parameter below. This keeps both sides on the provider's prefix. The placeholder
            ' order must follow the column list above.
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("StateId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CityName"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")

            ' This runs in the same batch, so scope_identity() returns the identity made by this
            ' insert, not one from a trigger or another session. ExecuteScalar reads that single
            ' value, and CInt turns the numeric result into an Integer, e.g. 42 becomes 42.
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            Dim paramValue As Object
            ' Insert sends every column, so an unset property stores NULL instead of being
            ' skipped. DateTime.MinValue is sent as NULL. Integer.MinValue is sent as an
            ' ordinary value here; only Update maps it to NULL.
            If g_city.StateId IsNot Nothing Then
                paramValue = g_city.StateId
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, paramValue)

            If g_city.CityName IsNot Nothing Then
                paramValue = g_city.CityName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CityName"), DbType.String, paramValue)

            If g_city.CreatedBy IsNot Nothing Then
                paramValue = g_city.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If g_city.CreatedOn IsNot Nothing AndAlso g_city.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = g_city.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If g_city.LastModifyBy IsNot Nothing Then
                paramValue = g_city.LastModifyBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)

            If g_city.LastModifiedOn IsNot Nothing AndAlso g_city.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = g_city.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                ' Without a transaction, the Database supplies the connection. With one, the
                ' command joins the caller's transaction and its connection.
                If transaction Is Nothing Then
                    CityId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CityId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If

            Catch e As Exception
                Throw e
            Finally
                ' This closes only a connection this method owns. A caller's transaction
                ' connection has to stay open for later commands and for the commit.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Overloads"
        ''' <summary>
        ''' Updates a record in the g_City table.
        ''' </summary>
        ''' <remarks>Updates the matching record in the database with the values in the parameter.</remarks>
        ''' <param name="g_city">g_City object to be updated into the database</param>
        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City) As Integer
            ' Nothing criteria means the row is matched on g_city.CityId.
            Return Update(g_city, Nothing, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the g_City table.
        ''' </summary>
        ''' <remarks>Updates the matching record in the database with the values in the parameter.</remarks>
        ''' <param name="g_city">g_City object to be updated into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction) As Integer
            Return Update(g_city, Nothing, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the g_City table.
        ''' </summary>
        ''' <remarks>Updates the matching record in the database with the values in the parameter.</remarks>
        ''' <param name="g_city">g_City object to be updated into the database</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction, ByVal connectionStringName As [String]) As Integer
            Return Update(g_city, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' In the criteria overloads, the where clause comes from the criteria text instead of
        ''' CityId. CityId is then neither matched nor written.
        ''' </summary>
        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal criteria As [String]) As Integer
            Return Update(g_city, criteria, Nothing, [String].Empty)
        End Function

        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal criteria As [String], ByVal connectionStringName As [String]) As Integer
            Return Update(g_city, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal criteria As [String], ByVal transaction As DbTransaction) As Integer
            Return Update(g_city, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the g_City table.
        ''' </summary>
        ''' <remarks>Updates the matching record in the database with the values in the parameter.</remarks>
        ''' <param name="g_city">g_City object to be updated into the database</param>
        ''' <param name="criteria">The criteria string based on which the update takes place.</param>
        ''' <param name="transaction">Transaction object.</param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        Public Shared Function Update(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal criteria As [String], ByVal transaction As DbTransaction, ByVal connectionStringName As [String]) As Integer
            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            ' Only properties that are not Nothing go into the set list, so an update writes just
            ' the fields the caller filled in. Checking the builder's contents decides whether a
            ' comma is needed. Example: with StateId and CityName set on a SQL Server database,
            ' the list is "StateId = @StateId, CityName = @CityName".
            If g_city.StateId IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("StateId = {0}", db.BuildParameterName("StateId"))
            End If
            If g_city.CityName IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CityName = {0}", db.BuildParameterName("CityName"))
            End If
            If g_city.CreatedBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If g_city.CreatedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If g_city.LastModifyBy IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If g_city.LastModifiedOn IsNot Nothing Then
                If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' criteria is appended after where exactly as given. Without it, the row is matched on
            ' the CityId parameter.
            If [String].IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  CityId = {0}", db.BuildParameterName("CityId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix goes in last because the set list is built first, and its emptiness
            ' decides the commas.
            sqlQuery.Insert(0, "update g_City set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Integer.MinValue means "store NULL", because Nothing already means "leave
            ' unchanged". The parameters added here must mirror the set list above, with the same
            ' conditions and the same names.
            If g_city.StateId IsNot Nothing Then
                If g_city.StateId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("StateId"), DbType.Int32, g_city.StateId)
                End If
            End If
            If g_city.CityName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CityName"), DbType.String, g_city.CityName)
            End If
            If g_city.CreatedBy IsNot Nothing Then
                If g_city.CreatedBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_city.CreatedBy)
                End If
            End If
            ' DateTime.MinValue plays the same role for the date columns.
            If g_city.CreatedOn IsNot Nothing Then
                If g_city.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_city.CreatedOn)
                End If
            End If
            If g_city.LastModifyBy IsNot Nothing Then
                If g_city.LastModifyBy = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, g_city.LastModifyBy)
                End If
            End If
            If g_city.LastModifiedOn IsNot Nothing Then
                If g_city.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_city.LastModifiedOn)
                End If
            End If
            ' The CityId parameter is added only when the default where clause refers to it.
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CityId"), DbType.Int32, g_city.CityId)
            End If


            Try
                Dim res As Integer
                If transaction Is Nothing Then
                    res = db.ExecuteNonQuery(dbCommand)
                Else
                    res = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                ' This is the number of rows affected. A result of 0 means no row matched, and it
                ' is returned, not raised.
                Return res
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Overloads"
        ''' <summary>
        ''' Deletes a record from the g_City table by its primary key.
        ''' </summary>
        ''' <remarks>Deletes a record from table.</remarks>
        ''' <param name="g_city"></param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal g_city As Global.Pelravia.Bank.Model.g_City) As Integer
            ' Delete by key reads g_city.CityId. The criteria overloads pass Nothing for g_city
            ' and never touch it.
            Return Delete(g_city, Nothing, DirectCast(Nothing, DbTransaction), [String].Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the g_City table by its primary key.
        ''' </summary>
        ''' <remarks>Deletes a record from table.</remarks>
        ''' <param name="g_city"></param>
        ''' <param name="transaction"></param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction) As Integer
            Return Delete(g_city, Nothing, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Deletes a record from the g_City table by its primary key.
        ''' </summary>
        ''' <remarks>Deletes a record from table.</remarks>
        ''' <param name="g_city"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal transaction As DbTransaction, ByVal connectionStringName As [String]) As Integer
            Return Delete(g_city, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records from the g_City table that match the criteria.
        ''' </summary>
        ''' <remarks>Deletes records from table.</remarks>
        ''' <param name="criteria"></param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As [String]) As Integer
            Return Delete(Nothing, criteria, Nothing, [String].Empty)
        End Function

        ''' <summary>
        ''' Deletes the records from the g_City table that match the criteria.
        ''' </summary>
        ''' <remarks>Deletes records from table.</remarks>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As [String], ByVal connectionStringName As [String]) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes the records from the g_City table that match the criteria.
        ''' </summary>
        ''' <remarks>Deletes records from table.</remarks>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal criteria As [String], ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, [String].Empty)
        End Function

        ''' <summary>
        ''' Deletes records from the g_City table by primary key or by criteria.
        ''' </summary>
        ''' <remarks>Deletes records from table.</remarks>
        ''' <param name="g_city"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName">Name of the ConnectionString to be picked from the configuration file. Pass a blank value for default connection.</param>
        ''' <returns>Returns the number of rows affected.</returns>
        Public Shared Function Delete(ByVal g_city As Global.Pelravia.Bank.Model.g_City, ByVal criteria As [String], ByVal transaction As DbTransaction, ByVal connectionStringName As [String]) As Integer

            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from g_City")
            ' With criteria, every matching row is deleted, so the return value can be above 1.
            If [String].IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where CityId =  {0}", db.BuildParameterName("CityId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            If [String].IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CityId"), DbType.Int32, g_city.CityId)
            End If

            Try
                Dim res As Integer
                If transaction Is Nothing Then
                    res = db.ExecuteNonQuery(dbCommand)
                Else
                    res = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return res
            Catch e As Exception
                Throw e
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#End Region

#Region "Retrieve Overloads"

        ''' <summary>
        ''' Retrieves all records from the g_City table.
        ''' </summary>
        ''' <returns></returns>
        Public Shared Function Retrieve() As List(Of Global.Pelravia.Bank.Model.g_City)
            ' Empty criteria returns every row in g_City, in no set order.
            Return Retrieve([String].Empty, [String].Empty)
        End Function
        Public Shared Function Retrieve(ByVal criteria As [String]) As List(Of Global.Pelravia.Bank.Model.g_City)
            Return Retrieve(criteria, [String].Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As [String], ByVal connectionStringName As [String]) As List(Of Global.Pelravia.Bank.Model.g_City)

            ' Column order does not matter because BuildList reads each column by name.
            Dim sqlQuery As String = "select * from g_City"

            If Not [String].IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            Dim db As Database
            If [String].IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try
                ' The reader is closed in Finally after BuildList has used it, also when BuildList
                ' throws.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed) Then dataReader.Close()
            End Try
        End Function

        Public Shared Function RetrieveByKey(ByVal cityid As Integer, ByVal connectionStringName As [String]) As Global.Pelravia.Bank.Model.g_City
            ' cityid is an Integer, so the text holds only digits and an optional minus sign, e.g.
            ' "CityId = 17". Nothing is returned when no row matches. The key is unique, so
            ' list(0) is the one match.
            Dim list As List(Of Global.Pelravia.Bank.Model.g_City) = Retrieve([String].Format("CityId = {0}", cityid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal cityid As Integer) As Global.Pelravia.Bank.Model.g_City
            Return RetrieveByKey(cityid, [String].Empty)
        End Function
#Region "Newly added"

        ''' <summary>
        ''' This reads until the reader runs out, and the caller closes it. All seven columns must
        ''' be in the result because each is looked up by name. DBNull leaves the property as
        ''' Nothing, so a missing value stays distinct from 0.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Global.Pelravia.Bank.Model.g_City)
            Dim g_cityList As New List(Of Global.Pelravia.Bank.Model.g_City)
            Dim g_city As Global.Pelravia.Bank.Model.g_City

            While dataReader.Read()
                g_city = New Global.Pelravia.Bank.Model.g_City()
                If Not IsDBNull(dataReader("CityId")) Then g_city.CityId = CInt(dataReader("CityId"))
                If Not IsDBNull(dataReader("StateId")) Then g_city.StateId = CInt(dataReader("StateId"))
                If Not IsDBNull(dataReader("CityName")) Then g_city.CityName = CStr(dataReader("CityName"))
                If Not IsDBNull(dataReader("CreatedBy")) Then g_city.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not IsDBNull(dataReader("CreatedOn")) Then g_city.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not IsDBNull(dataReader("LastModifyBy")) Then g_city.LastModifyBy = CInt(dataReader("LastModifyBy"))
                If Not IsDBNull(dataReader("LastModifiedOn")) Then g_city.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                g_cityList.Add(g_city)
            End While
            Return g_cityList

        End Function
        ''' <summary>
        ''' Deserializes DataTable to List of objects of type 'g_City'.
        ''' </summary>
        ''' <param name="dt">DataTable to be deserialized.</param>
        ''' <returns>List of g_City.</returns>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of Global.Pelravia.Bank.Model.g_City)
            ' An empty table gives Nothing, not an empty list, so callers must check for Nothing
            ' before looping.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim g_citylist As New List(Of Global.Pelravia.Bank.Model.g_City)()
            Dim g_city As New Global.Pelravia.Bank.Model.g_City()
            ' The property list comes from g_City, so dt needs a column named after every
            ' property. Values are assigned as they are, so each column type must match, e.g.
            ' Int32 for CityId and DateTime for CreatedOn.
            Dim columnsNames As Reflection.PropertyInfo() = g_city.[GetType]().GetProperties()
            For Each dr As DataRow In dt.Rows
                g_city = New Global.Pelravia.Bank.Model.g_City()
                For Each prop As PropertyInfo In columnsNames
                    ' DBNull maps back to Nothing for every property, matching how ToDataTable
                    ' writes Nothing.
                    If dr(prop.Name) Is DBNull.Value Then
                        prop.SetValue(g_city, Nothing, Nothing)
                    Else
                        prop.SetValue(g_city, dr(prop.Name), Nothing)
                    End If
                Next
                g_citylist.Add(g_city)

            Next
            g_city = Nothing
            columnsNames = Nothing
            Return g_citylist

        End Function

        ''' <summary>
        ''' Serializes a collection of object of type 'g_City' to a DataTable.
        ''' </summary>
        ''' <param name="g_cityList">List of g_City to be serialized.</param>
        ''' <returns>DataTable.</returns>
        Public Shared Function ToDataTable(g_cityList As List(Of Global.Pelravia.Bank.Model.g_City)) As DataTable
            ' An empty list gives Nothing rather than a table with no rows.
            If g_cityList.Count = 0 Then
                Return Nothing
            End If

            ' The columns come from the runtime type of the first item.
            Dim columnsNames As Reflection.PropertyInfo() = g_cityList(0).GetType().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow
            For Each prop As PropertyInfo In columnsNames
                ' DataColumn does not take Nullable types, so the underlying type name is cut out
                ' of the generic type name. Example: "System.Nullable`1[System.Int32]" becomes
                ' "System.Int32", which Type.GetType then resolves with throwOnError False and
                ' ignoreCase True.
                If prop.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
            Next

            For Each g_city As Global.Pelravia.Bank.Model.g_City In g_cityList
                dr = dt.NewRow()
                For Each prop As PropertyInfo In columnsNames

                    ' Nothing becomes DBNull, so rows read back through ToListOfObjects get
                    ' Nothing again.
                    If prop.GetValue(g_city, Nothing) Is Nothing Then
                        dr(prop.Name) = DBNull.Value
                    Else
                        dr(prop.Name) = prop.GetValue(g_city, Nothing)
                    End If

                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            columnsNames = Nothing
            Return dt


        End Function

#End Region
#End Region

    End Class

End Namespace
