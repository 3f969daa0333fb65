''' <summary>
''' Data Access Layer for a_ResponsibilityUser
''' </summary>
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Bank.Model 'Reference Model partition from Framework
Imports System.Linq
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Public Class a_ResponsibilityUserDalc


#Region "Insert Method"

    ''' <summary>
    ''' This method inserts a record into a_ResponsibilityUser.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser)
        Dim ResponsibilityUserId As Integer = New Integer()
        Insert(a_responsibilityuser, DirectCast(Nothing, DbTransaction), String.Empty, ResponsibilityUserId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into a_ResponsibilityUser.
    ''' A connectionStringName is passed as a string to the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="connectionStringName">A valid connectionStringName is passed as a string parameter.</param>
    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal connectionStringName As String)
        Dim ResponsibilityUserId As Integer = New Integer()
        Insert(a_responsibilityuser, DirectCast(Nothing, DbTransaction), connectionStringName, ResponsibilityUserId)
    End Sub

    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByRef ResponsibilityUserId As Integer)
        Insert(a_responsibilityuser, DirectCast(Nothing, DbTransaction), String.Empty, ResponsibilityUserId)
    End Sub

    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal connectionStringName As String, ByRef ResponsibilityUserId As Integer)
        Insert(a_responsibilityuser, DirectCast(Nothing, DbTransaction), connectionStringName, ResponsibilityUserId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into a_ResponsibilityUser.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction, ByRef ResponsibilityUserId As Integer)
        Insert(a_responsibilityuser, transaction, String.Empty, ResponsibilityUserId)
    End Sub

    ''' <summary>
    ''' This method inserts a record into a_ResponsibilityUser.
    ''' A Transaction and a connectionStringName is passed as a string to the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    ''' <param name="connectionStringName">A valid connectionStringName is passed as a string parameter.</param>
    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ResponsibilityUserId As Integer = New Integer()
        Insert(a_responsibilityuser, transaction, connectionStringName, ResponsibilityUserId)
    End Sub


    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction)
        Dim ResponsibilityUserId As Integer = New Integer()
        Insert(a_responsibilityuser, transaction, String.Empty, ResponsibilityUserId)
    End Sub

    Public Shared Sub Insert(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ResponsibilityUserId As Integer)

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As String

        Dim sql As New StringBuilder

        sql.Append("insert into a_ResponsibilityUser(")
        sql.Append("[ResponsibilityId], [UserId], [FromDate], [ToDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        sql.AppendFormat("{0}", db.BuildParameterName("ResponsibilityId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("UserId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        sql.Append(" select scope_identity()")

        sqlCommand = sql.ToString()

        dbCommand = db.GetSqlStringCommand(sqlCommand)


        Dim vResponsibilityId As Object
        If a_responsibilityuser.ResponsibilityId.HasValue Then
            vResponsibilityId = a_responsibilityuser.ResponsibilityId
        Else
            vResponsibilityId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ResponsibilityId"), DbType.Int32, vResponsibilityId)

        Dim vUserId As Object
        If a_responsibilityuser.UserId.HasValue Then
            vUserId = a_responsibilityuser.UserId
        Else
            vUserId = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, vUserId)

        Dim vFromDate As Object
        If a_responsibilityuser.FromDate.HasValue AndAlso a_responsibilityuser.FromDate.Value <> DateTime.MinValue Then
            vFromDate = a_responsibilityuser.FromDate
        Else
            vFromDate = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, vFromDate)

        Dim vToDate As Object
        If a_responsibilityuser.ToDate.HasValue AndAlso a_responsibilityuser.ToDate.Value <> DateTime.MinValue Then
            vToDate = a_responsibilityuser.ToDate
        Else
            vToDate = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, vToDate)

        Dim vCreatedBy As Object
        If a_responsibilityuser.CreatedBy.HasValue Then
            vCreatedBy = a_responsibilityuser.CreatedBy
        Else
            vCreatedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, vCreatedBy)

        Dim vCreatedOn As Object
        If a_responsibilityuser.CreatedOn.HasValue AndAlso a_responsibilityuser.CreatedOn.Value <> DateTime.MinValue Then
            vCreatedOn = a_responsibilityuser.CreatedOn
        Else
            vCreatedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, vCreatedOn)

        Dim vLastModifiedBy As Object
        If a_responsibilityuser.LastModifiedBy.HasValue Then
            vLastModifiedBy = a_responsibilityuser.LastModifiedBy
        Else
            vLastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, vLastModifiedBy)

        Dim vLastModifiedOn As Object
        If a_responsibilityuser.LastModifiedOn.HasValue AndAlso a_responsibilityuser.LastModifiedOn.Value <> DateTime.MinValue Then
            vLastModifiedOn = a_responsibilityuser.LastModifiedOn
        Else
            vLastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, vLastModifiedOn)


        Try
            If transaction Is Nothing Then
                ResponsibilityUserId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ResponsibilityUserId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If ((dbCommand.Connection Is Nothing) = False) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>

    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser) As Integer
        Return Update(a_responsibilityuser, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction) As Integer
        Return Update(a_responsibilityuser, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    ''' <param name="connectionStringName">Connection String Name is passed into this function</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(a_responsibilityuser, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="criteria">A string of search criteria used to identify the record to be updated. Used in the WHERE clause.</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal criteria As String) As Integer
        Return Update(a_responsibilityuser, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="criteria">A string of search criteria used to identify the record to be updated. Used in the WHERE clause.</param>
    ''' <param name="connectionStringName">Connection String Name is passed into this function</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(a_responsibilityuser, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' This method updates a record in the  a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="criteria">A string of search criteria used to identify the record to be updated. Used in the WHERE clause.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(a_responsibilityuser, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' This method updates a record in the a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="criteria">A string of search criteria used to identify the record to be updated. Used in the WHERE clause.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    ''' <param name="connectionStringName">Connection String Name is passed into this function</param>
    Public Shared Function Update(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As New StringBuilder

        If a_responsibilityuser.ResponsibilityId.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ResponsibilityId = {0}", db.BuildParameterName("ResponsibilityId"))
        End If
        If a_responsibilityuser.UserId.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
        End If
        If a_responsibilityuser.FromDate.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If
        If a_responsibilityuser.ToDate.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If
        If a_responsibilityuser.CreatedBy.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If a_responsibilityuser.CreatedOn.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If a_responsibilityuser.LastModifiedBy.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If a_responsibilityuser.LastModifiedOn.HasValue Then
            If (sqlCommand.ToString().Equals(String.Empty) = False) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  ResponsibilityUserId = {0}", db.BuildParameterName("ResponsibilityUserId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand.Insert(0, "update a_ResponsibilityUser set ")
        Dim dbCommand As DbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        If a_responsibilityuser.ResponsibilityId.HasValue Then
            If (a_responsibilityuser.ResponsibilityId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ResponsibilityId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ResponsibilityId"), DbType.Int32, a_responsibilityuser.ResponsibilityId)
            End If
        End If
        If a_responsibilityuser.UserId.HasValue Then
            If (a_responsibilityuser.UserId.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("UserId"), DbType.Decimal, a_responsibilityuser.UserId)
            End If
        End If
        If a_responsibilityuser.FromDate.HasValue Then
            If (a_responsibilityuser.FromDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, a_responsibilityuser.FromDate)
            End If
        End If
        If a_responsibilityuser.ToDate.HasValue Then
            If (a_responsibilityuser.ToDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, a_responsibilityuser.ToDate)
            End If
        End If
        If a_responsibilityuser.CreatedBy.HasValue Then
            If (a_responsibilityuser.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_responsibilityuser.CreatedBy)
            End If
        End If
        If a_responsibilityuser.CreatedOn.HasValue Then
            If (a_responsibilityuser.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_responsibilityuser.CreatedOn)
            End If
        End If
        If a_responsibilityuser.LastModifiedBy.HasValue Then
            If (a_responsibilityuser.LastModifiedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, a_responsibilityuser.LastModifiedBy)
            End If
        End If
        If a_responsibilityuser.LastModifiedOn.HasValue Then
            If (a_responsibilityuser.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_responsibilityuser.LastModifiedOn)
            End If
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ResponsibilityUserId"), DbType.Int32, a_responsibilityuser.ResponsibilityUserId)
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
                If ((dbCommand.Connection Is Nothing) = False) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' This method deletes a record from the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>

    Public Shared Function Delete(ByVal a_responsibilityuser As a_ResponsibilityUser) As Integer
        Return Delete(a_responsibilityuser, Nothing, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes a record from the a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    Public Shared Function Delete(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction) As Integer
        Return Delete(a_responsibilityuser, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes a record from the a_ResponsibilityUser table.
    ''' A Transaction and a connectionStringName is passed as a string to the method.
    ''' </summary>
    ''' <param name="a_responsibilityuser">A businessentity a_responsibilityuser is passed into this function.</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    ''' <param name="connectionStringName">A valid connectionStringName is passed as a string parameter.</param>
    Public Shared Function Delete(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(a_responsibilityuser, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records that match the specified criteria from the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="criteria">Any valid SQL WHERE clause (without the word WHERE) as a string.
    ''' </param>

    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), String.Empty)
    End Function

    ''' <summary>
    ''' This method deletes records that match the specified criteria from the a_ResponsibilityUser table.
    ''' </summary>
    ''' <param name="criteria">Any valid SQL WHERE clause (without the word WHERE) as a string.
    ''' </param>
    ''' <param name="connectionStringName">Connection String Name</param>

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, DirectCast(Nothing, DbTransaction), connectionStringName)
    End Function

    ''' <summary>
    ''' This method deletes records that match a specific criteria from the a_ResponsibilityUser table.
    ''' A Transaction is passed into the method.
    ''' </summary>
    ''' <param name="criteria">Any valid SQL WHERE clause (without the word WHERE) as a string</param>
    ''' <param name="transaction">A valid DbTransaction object is passed as a parameter.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal a_responsibilityuser As a_ResponsibilityUser, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sql As New StringBuilder
        sql.AppendFormat("delete from a_ResponsibilityUser")
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where ResponsibilityUserId =  {0}", db.BuildParameterName("ResponsibilityUserId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = sql.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ResponsibilityUserId"), DbType.Int32, a_responsibilityuser.ResponsibilityUserId)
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
                If ((dbCommand.Connection Is Nothing) = False) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Method"

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_ResponsibilityUser)
        Dim sql As String = "select * from a_ResponsibilityUser"
        If Not (String.IsNullOrEmpty(criteria)) Then sql += " where " + criteria
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim reader As DbDataReader = Nothing
        Try
            reader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If ((reader Is Nothing) = False) AndAlso (reader.IsClosed = False) Then
                reader.Close()
            End If
        End Try
    End Function

#End Region

#Region "RetrieveAll Method"

    Public Shared Function Retrieve() As List(Of a_ResponsibilityUser)
        Return Retrieve(String.Empty, String.Empty)
    End Function

#End Region


    Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_ResponsibilityUser)
        Return Retrieve(criteria, String.Empty)
    End Function


    Public Shared Function RetrieveByKey(ByVal responsibilityuserid As Integer, ByVal connectionStringName As String) As a_ResponsibilityUser
        Dim criteria As String = String.Format("ResponsibilityUserId = {0}", responsibilityuserid, connectionStringName)

        Dim a_responsibilityuserList As List(Of a_ResponsibilityUser)
        a_responsibilityuserList = Retrieve(criteria, connectionStringName)

        If (a_responsibilityuserList.Count = 0) Then
            Return Nothing
        Else
            Return a_responsibilityuserList(0) 'Specifying the index value 0 to identify the first record in the table 
        End If
    End Function


    Public Shared Function RetrieveByKey(ByVal responsibilityuserid As Integer) As a_ResponsibilityUser
        Return RetrieveByKey(responsibilityuserid, String.Empty)
    End Function

#Region "Helper Methods"


    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_ResponsibilityUser)
        Dim a_responsibilityuserList As New List(Of a_ResponsibilityUser)
        Dim a_responsibilityuser As a_ResponsibilityUser

        While dataReader.Read()
            a_responsibilityuser = New a_ResponsibilityUser()
            If (IsDBNull(dataReader("ResponsibilityUserId")) = False) Then a_responsibilityuser.ResponsibilityUserId = CType(dataReader("ResponsibilityUserId"), Integer)
            If (IsDBNull(dataReader("ResponsibilityId")) = False) Then a_responsibilityuser.ResponsibilityId = CType(dataReader("ResponsibilityId"), Integer)
            If (IsDBNull(dataReader("UserId")) = False) Then a_responsibilityuser.UserId = CType(dataReader("UserId"), Decimal)
            If (IsDBNull(dataReader("FromDate")) = False) Then a_responsibilityuser.FromDate = CType(dataReader("FromDate"), Date)
            If (IsDBNull(dataReader("ToDate")) = False) Then a_responsibilityuser.ToDate = CType(dataReader("ToDate"), Date)
            If (IsDBNull(dataReader("CreatedBy")) = False) Then a_responsibilityuser.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If (IsDBNull(dataReader("CreatedOn")) = False) Then a_responsibilityuser.CreatedOn = CType(dataReader("CreatedOn"), Date)
            If (IsDBNull(dataReader("LastModifiedBy")) = False) Then a_responsibilityuser.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If (IsDBNull(dataReader("LastModifiedOn")) = False) Then a_responsibilityuser.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)

            a_responsibilityuserList.Add(a_responsibilityuser)

        End While

        Return a_responsibilityuserList

    End Function

    ''' <summary>
    ''' Gets the list of objects from a passed in DataTable containing the a_ResponsibilityUser records
    ''' </summary>
    ''' <param name="dt">DataTable containing the a_ResponsibilityUser table data to be processed</param>
    ''' <returns>List of objects containing the DataTable table data</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_ResponsibilityUser)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If

        Dim a_responsibilityuserList As New List(Of a_ResponsibilityUser)

        Dim a_responsibilityuser As New a_ResponsibilityUser()
        Dim pi() As PropertyInfo = a_responsibilityuser.GetType().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            a_responsibilityuser = New a_ResponsibilityUser()
            For Each prop As PropertyInfo In pi
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(a_responsibilityuser, Nothing, Nothing)
                Else
                    prop.SetValue(a_responsibilityuser, dr(prop.Name), Nothing)
                End If
            Next
            a_responsibilityuserList.Add(a_responsibilityuser)
        Next
        a_responsibilityuser = Nothing
        pi = Nothing
        Return a_responsibilityuserList
    End Function
    ''' <summary>
    ''' Gets the DataTable containing the data from the list of objects of a_ResponsibilityUser
    ''' </summary>
    ''' <param name="a_responsibilityuserList">List of objects containing the a_ResponsibilityUser records into a DataTable</param>
    ''' <returns>DataTable containing the a_ResponsibilityUser data</returns>

    Public Shared Function ToDataTable(ByVal a_responsibilityuserList As List(Of a_ResponsibilityUser)) As DataTable
        If (a_responsibilityuserList.Count = 0) Then
            Return Nothing
        End If

        Dim a_responsibilityuser As a_ResponsibilityUser = a_responsibilityuserList(0)
        Dim pi() As PropertyInfo = a_responsibilityuser.GetType().GetProperties()

        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        While (i < pi.Length)
            Dim prop As PropertyInfo = pi(i)
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            i += 1
        End While
        i = 0
        While i < a_responsibilityuserList.Count
            a_responsibilityuser = a_responsibilityuserList(i)
            dr = dt.NewRow()
            For Each prop As PropertyInfo In pi
                If prop.GetValue(a_responsibilityuser, Nothing) Is Nothing Then
                    dr(prop.Name) = DBNull.Value
                Else
                    dr(prop.Name) = prop.GetValue(a_responsibilityuser, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        pi = Nothing
        Return dt
    End Function
#End Region
End Class
End Namespace
