Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class g_NonIndiClientTypeDalc

    '************************** Method Insert Begins ***************************

    '''<summary>
    ''' This method uses primary database to insert a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType)
        Insert(g_nonindiclienttype, Nothing, String.Empty, Nothing)
    End Sub

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal connectionStringName As String)
        Insert(g_nonindiclienttype, Nothing, connectionStringName, Nothing)
    End Sub

    '''<summary>
    ''' This method uses primary database to insert a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="NonIndiClientTypeId"> Method output parameter of type Integer. It gives newly inserted identity column value.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByRef NonIndiClientTypeId As Integer)
        Insert(g_nonindiclienttype, Nothing, String.Empty, NonIndiClientTypeId)
    End Sub

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    ''' <param name="NonIndiClientTypeId"> Method output parameter of type Integer. It gives newly inserted identity column value.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal connectionStringName As String, ByRef NonIndiClientTypeId As Integer)
        Insert(g_nonindiclienttype, Nothing, connectionStringName, NonIndiClientTypeId)
    End Sub

    '''<summary>
    ''' This methods uses primary database along with user input transaction object for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="NonIndiClientTypeId"> Method output parameter of type Integer. It gives newly inserted identity column value.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction, ByRef NonIndiClientTypeId As Integer)
        Insert(g_nonindiclienttype, transaction, String.Empty, NonIndiClientTypeId)
    End Sub

    '''<summary>
    ''' This methods uses input database key which is configured in application configuration file and input transaction object for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(g_nonindiclienttype, transaction, connectionStringName, Nothing)
    End Sub

    '''<summary>
    ''' This methods uses primary database along with user input transaction object for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(g_nonindiclienttype, transaction, String.Empty, Nothing)
    End Sub

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file for inserting a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be inserted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    ''' <param name="NonIndiClientTypeId"> Method output parameter of type Integer. It gives newly inserted identity column value.</param>
    Public Shared Sub Insert(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef NonIndiClientTypeId As Integer)
        Dim db As Database

        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand
        Dim value As Object
        Dim sqlCommand As New StringBuilder()


        sqlCommand.Append("insert into g_NonIndiClientType(")
        sqlCommand.Append("[Code], [NAME], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("Code"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("NAME"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))


        sqlCommand.Append(")")
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If (Not g_nonindiclienttype.Code Is Nothing) Then
            value = g_nonindiclienttype.Code
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, value)
        If (Not g_nonindiclienttype.NAME Is Nothing) Then
            value = g_nonindiclienttype.NAME
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("NAME"), DbType.String, value)
        If (g_nonindiclienttype.CreatedBy.HasValue) Then
            value = g_nonindiclienttype.CreatedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
        If (g_nonindiclienttype.CreatedOn.HasValue AndAlso g_nonindiclienttype.CreatedOn.Value <> DateTime.MinValue) Then
            value = g_nonindiclienttype.CreatedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
        If (g_nonindiclienttype.LastModifiedBy.HasValue) Then
            value = g_nonindiclienttype.LastModifiedBy
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
        If (g_nonindiclienttype.LastModifiedOn.HasValue AndAlso g_nonindiclienttype.LastModifiedOn.Value <> DateTime.MinValue) Then
            value = g_nonindiclienttype.LastModifiedOn
        Else
            value = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

        Try
            If transaction Is Nothing Then
                NonIndiClientTypeId = CInt(db.ExecuteScalar(dbCommand))
            Else
                NonIndiClientTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    '************************** Method Update Begins ***************************

    '''<summary>
    ''' This method uses primary database to update a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be updated.</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType) As Integer
        Return Update(g_nonindiclienttype, Nothing, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' This method uses primary database along with input transaction object to update a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be updated.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(g_nonindiclienttype, Nothing, transaction, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file and input transaction object for updating a single record into the g_NonIndiClientType table
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be updated.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_nonindiclienttype, Nothing, transaction, connectionStringName)
    End Function

    '''<summary>
    ''' This method uses primary database to update single/multiple records into the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be Updated.</param>
    ''' <param name="criteria">Input criteria string used to update g_NonIndiClientType table.</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal criteria As String) As Integer
        Return Update(g_nonindiclienttype, criteria, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file to update single/multiple records into the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> Model class that needs to be updated.</param>
    ''' <param name="criteria">Input criteria string used to update g_NonIndiClientType table.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_nonindiclienttype, criteria, Nothing, connectionStringName)
    End Function

    '''<summary>
    ''' This method uses primary database along with user input transaction object to update single/multiple records into the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> model class that needs to be Updated.</param>
    ''' <param name="criteria">Input criteria string used to update g_NonIndiClientType table.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(g_nonindiclienttype, criteria, transaction, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file along with user input transaction object to update single/multiple records into the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="g_nonindiclienttype"> model class that needs to be Updated.</param>
    ''' <param name="criteria">Input criteria string used to update g_NonIndiClientType table.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Update(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand
        Dim sqlCommand As New StringBuilder()

        If (Not g_nonindiclienttype.Code Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
        End If
        If (Not g_nonindiclienttype.NAME Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("NAME = {0}", db.BuildParameterName("NAME"))
        End If
        If (Not g_nonindiclienttype.CreatedBy Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (Not g_nonindiclienttype.CreatedOn Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (Not g_nonindiclienttype.LastModifiedBy Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If (Not g_nonindiclienttype.LastModifiedOn Is Nothing) Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  NonIndiClientTypeId = {0}", db.BuildParameterName("NonIndiClientTypeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlCommand.Insert(0, "update g_NonIndiClientType set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If (Not g_nonindiclienttype.Code Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, g_nonindiclienttype.Code)
        End If
        If (Not g_nonindiclienttype.NAME Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("NAME"), DbType.String, g_nonindiclienttype.NAME)
        End If
        If (Not g_nonindiclienttype.CreatedBy Is Nothing) Then
            If g_nonindiclienttype.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_nonindiclienttype.CreatedBy)
            End If
        End If
        If (Not g_nonindiclienttype.CreatedOn Is Nothing) Then
            If g_nonindiclienttype.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_nonindiclienttype.CreatedOn)
            End If
        End If
        If (Not g_nonindiclienttype.LastModifiedBy Is Nothing) Then
            If g_nonindiclienttype.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_nonindiclienttype.LastModifiedBy)
            End If
        End If
        If (Not g_nonindiclienttype.LastModifiedOn Is Nothing) Then
            If g_nonindiclienttype.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_nonindiclienttype.LastModifiedOn)
            End If
        End If

        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClientTypeId"), DbType.Int32, g_nonindiclienttype.NonIndiClientTypeId)
        End If

        Dim recordsAffected As Integer
        Try
            If transaction Is Nothing Then
                recordsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordsAffected
    End Function

    '************************** Method Delete Begins ***************************

    '''<summary>
    ''' This method uses primary database to delete a single record from the g_NonIndiClientType table. 
    ''' </summary>
    ''' <param name="g_nonindiclienttype">Model class which needs to be deleted.</param>
    Public Shared Function Delete(ByVal g_nonindiclienttype As g_NonIndiClientType) As Integer
        Return Delete(g_nonindiclienttype, Nothing, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' This method uses primary database along with input transaction object to delete a single record from the g_NonIndiClientType table. 
    ''' </summary>
    ''' <param name="g_nonindiclienttype">Model class which needs to be deleted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    Public Shared Function Delete(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(g_nonindiclienttype, Nothing, transaction, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file and user input transaction object to delete a single record from the g_NonIndiClientType table. 
    ''' </summary>
    ''' <param name="g_nonindiclienttype">Model class which needs to be deleted.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Delete(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_nonindiclienttype, Nothing, transaction, connectionStringName)
    End Function

    '''<summary>
    ''' This method uses primary database to delete single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="criteria">Input criteria string used to delete g_NonIndiClientType table records.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file to delete single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="criteria">Input criteria string used to delete g_NonIndiClientType table records.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    '''<summary>
    ''' This method uses primary database along with user input transaction object to delete single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="criteria">Input criteria string used to delete g_NonIndiClientType table records.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file and user input transaction object to delete single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="g_nonindiclienttype">Model class which needs to be deleted when no criteria is given.</param>
    ''' <param name="criteria">Input criteria string used to delete g_NonIndiClientType table records.</param>
    ''' <param name="transaction"> Input parameter of type DbTransaction</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Delete(ByVal g_nonindiclienttype As g_NonIndiClientType, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand
        Dim recordsAffected As Integer
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from g_NonIndiClientType")
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where NonIndiClientTypeId =  {0}", db.BuildParameterName("NonIndiClientTypeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("NonIndiClientTypeId"), DbType.Int32, g_nonindiclienttype.NonIndiClientTypeId)
        End If
        Try
            If transaction Is Nothing Then
                recordsAffected = db.ExecuteNonQuery(dbCommand)
            Else
                recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return recordsAffected
    End Function

    '************************** Retrieve Method Begins ***************************

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file to retrieve single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="criteria">Input criteria string used to retrieve records from g_NonIndiClientType table.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_NonIndiClientType)
        Dim sqlCommand As String = "select * from g_NonIndiClientType"
        If Not [String].IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            dataReader = db.ExecuteReader(System.Data.CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader Is Nothing = False AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function

    '''<summary>
    ''' This method uses primary database to retrieve all records from  g_NonIndiClientType table. 
    ''' </summary>
    Public Shared Function Retrieve() As List(Of g_NonIndiClientType)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    '''<summary>
    ''' This method uses primary database to retrieve single/multiple records from the g_NonIndiClientType table based on the input where criteria
    ''' </summary>
    ''' <param name="criteria">Input criteria string used to retrieve g_NonIndiClientType table records.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_NonIndiClientType)
        Return Retrieve(criteria, String.Empty)
    End Function

    '************************** RetrieveByKey Method Begins ***************************

    '''<summary>
    ''' This method uses input database key which is configured in application configuration file to retrieve a single record from the g_NonIndiClientType table based on Primary Key
    ''' </summary>
    ''' <param name="nonindiclienttypeid">Input Parameter of Integer used to retrieve record from g_NonIndiClientType table.</param>
    ''' <param name="connectionStringName">connectionStringName is the key name which is configured in configuration file.</param>
    Public Shared Function RetrieveByKey(ByVal nonindiclienttypeid As Integer, ByVal connectionStringName As String) As g_NonIndiClientType
        Dim g_nonindiclienttypeList As List(Of g_NonIndiClientType) = Retrieve(String.Format("NonIndiClientTypeId = {0}", nonindiclienttypeid), connectionStringName)
        If g_nonindiclienttypeList.Count = 0 Then
            Return Nothing
        End If
        Return g_nonindiclienttypeList.Item(0)
    End Function

    '''<summary>
    ''' This method uses Primary database to retrieve a single record from the g_NonIndiClientType table based on Primary Key
    ''' </summary>
    ''' <param name="nonindiclienttypeid">Input Parameter of Integer used to retrieve record from g_NonIndiClientType table.</param>
    Public Shared Function RetrieveByKey(ByVal nonindiclienttypeid As Integer) As g_NonIndiClientType
        Return RetrieveByKey(nonindiclienttypeid, String.Empty)
    End Function

    'Builds a List based of type g_NonIndiClientType
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_NonIndiClientType)
        Dim g_nonindiclienttypeList As New List(Of g_NonIndiClientType)()
        Dim g_nonindiclienttype As g_NonIndiClientType = Nothing
        While dataReader.Read()
            g_nonindiclienttype = New g_NonIndiClientType()
            If (Not IsDBNull(dataReader("NonIndiClientTypeId"))) Then
                g_nonindiclienttype.NonIndiClientTypeId = CType(dataReader("NonIndiClientTypeId"), Integer)
            End If
            If (Not IsDBNull(dataReader("Code"))) Then
                g_nonindiclienttype.Code = CType(dataReader("Code"), String)
            End If
            If (Not IsDBNull(dataReader("NAME"))) Then
                g_nonindiclienttype.NAME = CType(dataReader("NAME"), String)
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                g_nonindiclienttype.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                g_nonindiclienttype.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                g_nonindiclienttype.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                g_nonindiclienttype.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            g_nonindiclienttypeList.Add(g_nonindiclienttype)
        End While
        Return g_nonindiclienttypeList
    End Function

    Public Shared Function ToListOfObjects(dt As DataTable) As List(Of g_NonIndiClientType)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim g_nonindiclienttypeList As New List(Of g_NonIndiClientType)()
        Dim g_nonindiclienttype As New g_NonIndiClientType()
        Dim properties() As PropertyInfo = g_nonindiclienttype.GetType().GetProperties()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim row As DataRow = dt.Rows(i)
            g_nonindiclienttype = New g_NonIndiClientType()
            For Each [property] As System.Reflection.PropertyInfo In properties
                If row([property].Name) Is DBNull.Value Then
                    [property].SetValue(g_nonindiclienttype, Nothing, Nothing)
                Else
                    [property].SetValue(g_nonindiclienttype, row([property].Name), Nothing)
                End If
            Next
            g_nonindiclienttypeList.Add(g_nonindiclienttype)
        Next
        g_nonindiclienttype = Nothing
        properties = Nothing
        Return g_nonindiclienttypeList
    End Function

    Public Shared Function ToDataTable(g_nonindiclienttypeList As List(Of g_NonIndiClientType)) As DataTable
        If g_nonindiclienttypeList.Count = 0 Then
            Return Nothing
        End If
        Dim properties() As PropertyInfo = g_nonindiclienttypeList(0).GetType().GetProperties()
        Dim dt As New DataTable()
        Dim newRow As DataRow
        Dim i As Int32 = 0
        While i < properties.Length
            Dim [property] As PropertyInfo = properties(i)
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While
        i = 0
        While i < g_nonindiclienttypeList.Count
            Dim g_nonindiclienttype As g_NonIndiClientType = g_nonindiclienttypeList(i)
            newRow = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                If [property].GetValue(g_nonindiclienttype, Nothing) Is Nothing Then
                    newRow([property].Name) = DBNull.Value
                Else
                    newRow([property].Name) = [property].GetValue(g_nonindiclienttype, Nothing)
                End If
            Next
            dt.Rows.Add(newRow)
            i += 1
        End While
        newRow = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
