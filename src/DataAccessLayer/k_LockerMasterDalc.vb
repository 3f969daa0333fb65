Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
Public Class k_LockerMasterDalc

#Region "Generated Insert Method"

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster)
        'call overloaded method
        Dim LockerEntryId As Integer = 0
        Insert(k_lockermaster, Nothing, String.Empty, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal connectionStringName As String)
        'call overloaded method
        Dim LockerEntryId As Integer = 0
        Insert(k_lockermaster, Nothing, connectionStringName, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByRef LockerEntryId As Integer)
        'call overloaded method
        Insert(k_lockermaster, Nothing, String.Empty, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal connectionStringName As String, ByRef LockerEntryId As Integer)
        'call overloaded method
        Insert(k_lockermaster, Nothing, connectionStringName, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction, ByRef LockerEntryId As Integer)
        'call overloaded method
        Insert(k_lockermaster, transaction, String.Empty, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        'call overloaded method
        Dim LockerEntryId As Integer = 0
        Insert(k_lockermaster, transaction, connectionStringName, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction)
        'call overloaded method
        Dim LockerEntryId As Integer = 0
        Insert(k_lockermaster, transaction, String.Empty, LockerEntryId)
    End Sub

    Public Shared Sub Insert(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LockerEntryId As Integer)
        'create a Database object
        Dim db As Database
        'check if connectionStringName has been passed to the method
        If String.IsNullOrEmpty(connectionStringName) Then
            'connectionStringName not defined, create Database object 
            'which uses the connectionString specified as the default
            'connectionString in the config file.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            'connectionstring defined, create database object using 
            'this connectionStringName.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'the sql insert command to be executed
        Dim sqlInsertCommand As System.Text.StringBuilder = New System.Text.StringBuilder
        sqlInsertCommand.Append("insert into k_LockerMaster(")
        sqlInsertCommand.Append("[LockerTypeId], [LockerNumber], [NumberOfKey], [KeyNumber], [Fees], [Location], [StatusOfLocker], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlInsertCommand.Append(") values( ")
        sqlInsertCommand.Append(String.Format("{0}", db.BuildParameterName("LockerTypeId")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("LockerNumber")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("NumberOfKey")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("KeyNumber")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("Fees")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("Location")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("StatusOfLocker")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifyBy")))
        sqlInsertCommand.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))
        sqlInsertCommand.Append(")")
        sqlInsertCommand.Append(" select scope_identity()")

        'creating a DbCommand object by calling the sql statement(SqlStringCommand)
        Dim command As DbCommand = db.GetSqlStringCommand(sqlInsertCommand.ToString())
        'associating the parameters in the DbCommand object
        'with the actual values from the business entity object
        Dim paramValue As Object
        If k_lockermaster.LockerTypeId.HasValue = True Then
            paramValue = k_lockermaster.LockerTypeId
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LockerTypeId"), DbType.Int32, paramValue)
        If k_lockermaster.LockerNumber IsNot Nothing Then
            paramValue = k_lockermaster.LockerNumber
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LockerNumber"), DbType.String, paramValue)
        If k_lockermaster.NumberOfKey.HasValue = True Then
            paramValue = k_lockermaster.NumberOfKey
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("NumberOfKey"), DbType.Int32, paramValue)
        If k_lockermaster.KeyNumber IsNot Nothing Then
            paramValue = k_lockermaster.KeyNumber
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("KeyNumber"), DbType.String, paramValue)
        If k_lockermaster.Fees.HasValue = True Then
            paramValue = k_lockermaster.Fees
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Fees"), DbType.Decimal, paramValue)
        If k_lockermaster.Location IsNot Nothing Then
            paramValue = k_lockermaster.Location
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("Location"), DbType.String, paramValue)
        If k_lockermaster.StatusOfLocker.HasValue = True Then
            paramValue = k_lockermaster.StatusOfLocker
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("StatusOfLocker"), DbType.Boolean, paramValue)
        If k_lockermaster.CreatedBy.HasValue = True Then
            paramValue = k_lockermaster.CreatedBy
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If k_lockermaster.CreatedOn.HasValue = True AndAlso k_lockermaster.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = k_lockermaster.CreatedOn
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If k_lockermaster.LastModifyBy.HasValue = True Then
            paramValue = k_lockermaster.LastModifyBy
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)
        If k_lockermaster.LastModifiedOn.HasValue = True AndAlso k_lockermaster.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = k_lockermaster.LastModifiedOn
        Else
            paramValue = System.DBNull.Value
        End If
        db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        'sub-routine (when transaction object is passed) or a function
        'when connnectionString is specified
        Try
            If transaction Is Nothing Then
                LockerEntryId = CInt(db.ExecuteScalar(command))
            Else
                LockerEntryId = CInt(db.ExecuteScalar(command, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Sub
#End Region

#Region "Generated Update Methods"

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster) As Integer
        'call overloaded method
        Return Update(k_lockermaster, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction) As Integer
        'call overloaded method
        Return Update(k_lockermaster, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'call overloaded method
        Return Update(k_lockermaster, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal criteria As String) As Integer
        'call overloaded method
        Return Update(k_lockermaster, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        'call overloaded method
        Return Update(k_lockermaster, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        'call overloaded method
        Return Update(k_lockermaster, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal k_lockermaster As k_LockerMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'create a Database object
        Dim db As Database
        'check whether connectioStringName has been specified
        If String.IsNullOrEmpty(connectionStringName) Then
            'create database object using default connection string name 
            'as specified in the config file
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            'create database object using the specified connectionStringName
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'sql command to update 
        Dim sqlUpdateCommand As StringBuilder = New StringBuilder
        If k_lockermaster.LockerTypeId.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LockerTypeId = {0}", db.BuildParameterName("LockerTypeId"))
        End If
        If k_lockermaster.LockerNumber IsNot Nothing Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LockerNumber = {0}", db.BuildParameterName("LockerNumber"))
        End If
        If k_lockermaster.NumberOfKey.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("NumberOfKey = {0}", db.BuildParameterName("NumberOfKey"))
        End If
        If k_lockermaster.KeyNumber IsNot Nothing Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("KeyNumber = {0}", db.BuildParameterName("KeyNumber"))
        End If
        If k_lockermaster.Fees.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("Fees = {0}", db.BuildParameterName("Fees"))
        End If
        If k_lockermaster.Location IsNot Nothing Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("Location = {0}", db.BuildParameterName("Location"))
        End If
        If k_lockermaster.StatusOfLocker.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("StatusOfLocker = {0}", db.BuildParameterName("StatusOfLocker"))
        End If
        If k_lockermaster.CreatedBy.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If k_lockermaster.CreatedOn.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If k_lockermaster.LastModifyBy.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If k_lockermaster.LastModifiedOn.HasValue = True Then
            'append comma is sqlUpdateCommand is already has some character
            If Not String.IsNullOrEmpty(sqlUpdateCommand.ToString()) Then
                sqlUpdateCommand.Append(", ")
            End If
            sqlUpdateCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If sqlUpdateCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlUpdateCommand.AppendFormat("  where  LockerEntryId = {0}", db.BuildParameterName("LockerEntryId"))
        Else
            sqlUpdateCommand.AppendFormat(" where {0}", criteria)
        End If
        sqlUpdateCommand.Insert(0, "update k_LockerMaster set ")
        'creating a DbCommand object by calling the sql statement(SqlStringCommand)
        Dim command As DbCommand = db.GetSqlStringCommand(sqlUpdateCommand.ToString())
        'associating the parameters in the DbCommand object 
        'with the actual values from the business entity object.
        If k_lockermaster.LockerTypeId.HasValue = True Then
            If k_lockermaster.LockerTypeId.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LockerTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LockerTypeId"), DbType.Int32, k_lockermaster.LockerTypeId)
            End If
        End If
        If k_lockermaster.LockerNumber IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("LockerNumber"), DbType.String, k_lockermaster.LockerNumber)
        End If
        If k_lockermaster.NumberOfKey.HasValue = True Then
            If k_lockermaster.NumberOfKey.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("NumberOfKey"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("NumberOfKey"), DbType.Int32, k_lockermaster.NumberOfKey)
            End If
        End If
        If k_lockermaster.KeyNumber IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("KeyNumber"), DbType.String, k_lockermaster.KeyNumber)
        End If
        If k_lockermaster.Fees.HasValue = True Then
            If k_lockermaster.Fees.Value = Decimal.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("Fees"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("Fees"), DbType.Decimal, k_lockermaster.Fees)
            End If
        End If
        If k_lockermaster.Location IsNot Nothing Then
            db.AddInParameter(command, db.BuildParameterName("Location"), DbType.String, k_lockermaster.Location)
        End If
        If k_lockermaster.StatusOfLocker.HasValue = True Then
            db.AddInParameter(command, db.BuildParameterName("StatusOfLocker"), DbType.Boolean, k_lockermaster.StatusOfLocker)
        End If
        If k_lockermaster.CreatedBy.HasValue = True Then
            If k_lockermaster.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedBy"), DbType.Int32, k_lockermaster.CreatedBy)
            End If
        End If
        If k_lockermaster.CreatedOn.HasValue = True Then
            If k_lockermaster.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("CreatedOn"), DbType.DateTime, k_lockermaster.CreatedOn)
            End If
        End If
        If k_lockermaster.LastModifyBy.HasValue = True Then
            If k_lockermaster.LastModifyBy.Value = Int32.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifyBy"), DbType.Int32, k_lockermaster.LastModifyBy)
            End If
        End If
        If k_lockermaster.LastModifiedOn.HasValue = True Then
            If k_lockermaster.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(command, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, k_lockermaster.LastModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockermaster.LockerEntryId)
        End If
        'sub-routine (when transaction object is passed) or a function
        'when connnectionString is specified
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Generated Delete Methods"

    Public Shared Function Delete(ByVal k_lockermaster As k_LockerMaster) As Integer
        'call overloaded method
        Return Delete(k_lockermaster, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction) As Integer
        'call overloaded method
        Return Delete(k_lockermaster, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal k_lockermaster As k_LockerMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'call overloaded method
        Return Delete(k_lockermaster, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer
        'call overloaded method
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        'call overloaded method
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        'call overloaded method
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal k_lockermaster As k_LockerMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        'create a Database object
        Dim db As Database
        'check whether connectioStringName has been specified
        If String.IsNullOrEmpty(connectionStringName) Then
            'create database object using default connection string name 
            'as specified in the config file
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            'create database object using the specified connectionStringName
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlDeleteCommand As StringBuilder = New StringBuilder
        sqlDeleteCommand.AppendFormat("delete from k_LockerMaster")
        If String.IsNullOrEmpty(criteria) Then
            sqlDeleteCommand.AppendFormat(" where LockerEntryId =  {0}", db.BuildParameterName("LockerEntryId"))
        Else
            sqlDeleteCommand.AppendFormat(" where {0}", criteria)
        End If
        'creating a DbCommand object by calling the sql statement(SqlStringCommand)
        Dim command As DbCommand = db.GetSqlStringCommand(sqlDeleteCommand.ToString())
        'associating the parameters in the DbCommand object 
        'with the actual values from the business entity object
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(command, db.BuildParameterName("LockerEntryId"), DbType.Int32, k_lockermaster.LockerEntryId)
        End If
        'sub-routine (when transaction object is passed) or a function
        'when transaction object is not passed
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(command)
            Else
                Return db.ExecuteNonQuery(command, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Generated Retrieve Methods"

    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of k_LockerMaster)
        'sql command to retrieve the rows
        Dim sqlRetrieveCommand As String = "select * from k_LockerMaster"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlRetrieveCommand = sqlRetrieveCommand + " where " + criteria
        End If
        'create a Database object
        Dim db As Database
        'check whether connectionStringName has been passed to the method
        If String.IsNullOrEmpty(connectionStringName) Then
            'no connectionStringName passed, create database object using 
            'the connectionString specified as the default connection in 
            'the config file
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            'create database object from the given connectionString
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            'execute the sql command and retrieve the IDataReader of results
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlRetrieveCommand), DbDataReader)
            'call the BuildList to transfer the data from the IDataReader
            'to a generic list of k_LockerMaster objects
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of k_LockerMaster)
        'call overloaded method
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of k_LockerMaster)
        'call overloaded method
        Return Retrieve(criteria, String.Empty)
    End Function

    Public Shared Function RetrieveByKey(ByVal lockerentryid As Integer, ByVal connectionStringName As String) As k_LockerMaster
        'call overloaded method to obtain the list of k_LockerMaster
        Dim k_lockermasterList As List(Of k_LockerMaster) = Retrieve(String.Format("LockerEntryId = {0}", lockerentryid), connectionStringName)
        'return the first object from the list
        If k_lockermasterList.Count = 0 Then
            Return Nothing
        End If
        Return k_lockermasterList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal lockerentryid As Integer) As k_LockerMaster
        'call overloaded method to obtain the list of k_LockerMaster
        Dim lockerMaster As k_LockerMaster = RetrieveByKey(lockerentryid, String.Empty)
        Return lockerMaster
    End Function

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of k_LockerMaster)
        'create a generic list of type k_LockerMaster
        Dim k_lockermasterList As List(Of k_LockerMaster) = New List(Of k_LockerMaster)
        'read each row of the dataReader object
        While dataReader.Read()
            'create a k_LockerMaster object
            Dim lockerMaster As k_LockerMaster = New k_LockerMaster
            'populate the properties of the k_LockerMaster object from the data in the dataReader object
            If IsDBNull(dataReader("LockerEntryId")) = False Then lockerMaster.LockerEntryId = CType(dataReader("LockerEntryId"), Integer)
            If IsDBNull(dataReader("LockerTypeId")) = False Then lockerMaster.LockerTypeId = CType(dataReader("LockerTypeId"), Integer)
            If IsDBNull(dataReader("LockerNumber")) = False Then lockerMaster.LockerNumber = CType(dataReader("LockerNumber"), String)
            If IsDBNull(dataReader("NumberOfKey")) = False Then lockerMaster.NumberOfKey = CType(dataReader("NumberOfKey"), Integer)
            If IsDBNull(dataReader("KeyNumber")) = False Then lockerMaster.KeyNumber = CType(dataReader("KeyNumber"), String)
            If IsDBNull(dataReader("Fees")) = False Then lockerMaster.Fees = CType(dataReader("Fees"), Decimal)
            If IsDBNull(dataReader("Location")) = False Then lockerMaster.Location = CType(dataReader("Location"), String)
            If IsDBNull(dataReader("StatusOfLocker")) = False Then lockerMaster.StatusOfLocker = CType(dataReader("StatusOfLocker"), Boolean)
            If IsDBNull(dataReader("CreatedBy")) = False Then lockerMaster.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If IsDBNull(dataReader("CreatedOn")) = False Then lockerMaster.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If IsDBNull(dataReader("LastModifyBy")) = False Then lockerMaster.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            If IsDBNull(dataReader("LastModifiedOn")) = False Then lockerMaster.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            'add the k_LockerMaster object to the list
            k_lockermasterList.Add(lockerMaster)
        End While
        'return the generic list
        Return k_lockermasterList
    End Function

#End Region

#Region "ToListOfObjects"

    ''' <summary>
    ''' This method builds a list of k_LockerMaster objects filled with data from a supplied DataTable.
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns>List(Of k_LockerMaster)</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of k_LockerMaster)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        Else
            Dim k_lockermasterList As List(Of k_LockerMaster) = New List(Of k_LockerMaster)
            Dim lockerMaster As New k_LockerMaster()
            Dim properties() As PropertyInfo = lockerMaster.GetType().GetProperties()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                'Create an object of k_LockerMaster on each iteration
                lockerMaster = New k_LockerMaster()
                For Each prop As PropertyInfo In properties
                    'Match the property name with column name
                    If dr.Item(prop.Name) Is System.DBNull.Value = False Then
                        prop.SetValue(lockerMaster, dr.Item(prop.Name), Nothing)
                    Else
                        prop.SetValue(lockerMaster, Nothing, Nothing)
                    End If
                Next
                'Add to list
                k_lockermasterList.Add(lockerMaster)
            Next
            'release lockerMaster and properties
            lockerMaster = Nothing
            properties = Nothing
            'return the list of k_LockerMaster
            Return k_lockermasterList
        End If
    End Function

#End Region

#Region "ToDataTable"

    ''' <summary>
    ''' This methods supports in convertion of List of object into DataTable.
    ''' We can have DataTable as return type which can be utilize for exporting 
    ''' data to various format.
    ''' </summary>
    ''' <param name="k_lockermasterList"></param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal k_lockermasterList As List(Of k_LockerMaster)) As DataTable
        If (k_lockermasterList.Count = 0) Then
            Return Nothing
        Else
            Dim properties() As PropertyInfo = k_lockermasterList(0).GetType().GetProperties()
            Dim resultTable As DataTable = New DataTable()
            'Add Columns in DataTable
            For i As Integer = 0 To properties.Length - 1
                Dim [property] As PropertyInfo = properties(i)
                If [property].PropertyType.IsGenericType Then
                    resultTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    resultTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
            Next
            'Add Rows in DataTable
            Dim row As DataRow
            For Each lockerMaster As k_LockerMaster In k_lockermasterList
                row = resultTable.NewRow()
                For i As Integer = 0 To properties.Length - 1
                    Dim [property] As PropertyInfo = properties(i)
                    If [property].GetValue(lockerMaster, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(lockerMaster, Nothing)
                    End If
                Next
                resultTable.Rows.Add(row)
            Next
            'Release resources
            row = Nothing
            properties = Nothing
            'return datatable
            Return resultTable
        End If
    End Function

#End Region

End Class
End Namespace
