#Region " Namespace Imports "

Imports System
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model

#End Region

#Region " G_EventLogDalc "

Namespace DataAccessLayer

''' <summary> 
''' This class is to do DataBase operation.
''' </summary> 
Public Class g_EventLogDalc


#Region " Insert "

    ''' <summary> 
    ''' Insert a record in g_EventLog
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog)
        Insert(g_eventlog, Nothing, String.Empty, Nothing)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog using given Connetion String Name
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal connectionStringName As String)
        Insert(g_eventlog, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog and returns the EventLogId
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="EventLogId">Returns the 'EventLogId' .</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByRef EventLogId As Int32)
        Insert(g_eventlog, Nothing, String.Empty, EventLogId)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog using given Connetion String Name and returns the EventLogId
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    ''' <param name="EventLogId">Returns the 'EventLogId' .</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal connectionStringName As String, ByRef EventLogId As Int32)
        Insert(g_eventlog, Nothing, connectionStringName, EventLogId)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog and returns the EventLogId
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="EventLogId">Returns the 'EventLogId' .</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction, ByRef EventLogId As Int32)
        Insert(g_eventlog, transaction, String.Empty, EventLogId)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog 
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(g_eventlog, transaction, connectionStringName, Nothing)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog 
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction)
        Insert(g_eventlog, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary> 
    ''' Insert a record in g_EventLog 
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    ''' <param name="EventLogId">Returns the 'EventLogId' .</param> 
    Public Overloads Shared Sub Insert(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction _
                                      , ByVal connectionStringName As String, ByRef EventLogId As Int32)

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim objValue As Object

        Dim sb As New StringBuilder
        sb.Append("insert into g_EventLog(")
        sb.Append("[ModuleId], [TimeStamp], [EventDescription], [CreatedBy], [CreatedOn], [ModifiedBy], [ModifiedOn]")
        sb.Append(") values( ")
        sb.AppendFormat("{0}", db.BuildParameterName("ModuleId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("TimeStamp"))
        sb.AppendFormat(", {0}", db.BuildParameterName("EventDescription"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("ModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("ModifiedOn"))
        sb.Append(")")
        sb.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sb.ToString())

        If g_eventlog.ModuleId.HasValue Then
            objValue = g_eventlog.ModuleId
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, objValue)


        If g_eventlog.TimeStamp.HasValue AndAlso g_eventlog.TimeStamp.Value <> DateTime.MinValue Then
            objValue = g_eventlog.TimeStamp
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TimeStamp"), DbType.DateTime, objValue)

        If g_eventlog.EventDescription IsNot Nothing Then
            objValue = g_eventlog.EventDescription
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EventDescription"), DbType.String, objValue)


        If g_eventlog.CreatedBy.HasValue Then
            objValue = g_eventlog.CreatedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)


        If g_eventlog.CreatedOn.HasValue AndAlso g_eventlog.CreatedOn.Value <> DateTime.MinValue Then
            objValue = g_eventlog.CreatedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)


        If g_eventlog.ModifiedBy.HasValue Then
            objValue = g_eventlog.ModifiedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, objValue)


        If g_eventlog.ModifiedOn.HasValue AndAlso g_eventlog.ModifiedOn.Value <> DateTime.MinValue Then
            objValue = g_eventlog.ModifiedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, objValue)


        Try
            If transaction Is Nothing Then
                EventLogId = CType(db.ExecuteScalar(dbCommand), Int32)
            Else
                EventLogId = CType(db.ExecuteScalar(dbCommand, transaction), Int32)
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

#Region " Update "

    ''' <summary> 
    ''' UPDATE a record in g_EventLog 
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog) As Integer
        Return Update(g_eventlog, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog within a transaction  
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction) As Integer
        Return Update(g_eventlog, Nothing, transaction, String.Empty)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog 
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_eventlog, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog according to the Criteria
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="criteria">Specifies the sql criteria for the update command . e.g. "EventLogId =@EventLogId" </param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal criteria As String) As Integer
        Return Update(g_eventlog, criteria, Nothing, String.Empty)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog according to the Criteria
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="criteria">Specifies the sql criteria for the update command . e.g. "EventLogId =@EventLogId" </param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_eventlog, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog according to the Criteria
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="criteria">Specifies the sql criteria for the update command . e.g. "EventLogId =@EventLogId" </param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(g_eventlog, criteria, transaction, String.Empty)
    End Function

    ''' <summary> 
    ''' UPDATE a record in g_EventLog according to the Criteria
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="criteria">Specifies the sql criteria for the update command . e.g. "EventLogId =@EventLogId" </param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Update(ByVal g_eventlog As g_EventLog, ByVal criteria As String, ByVal transaction As DbTransaction _
                                        , ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sb As New StringBuilder

        If g_eventlog.ModuleId.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ModuleId = {0}", db.BuildParameterName("ModuleId"))
        End If
        If g_eventlog.TimeStamp.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TimeStamp = {0}", db.BuildParameterName("TimeStamp"))
        End If
        If g_eventlog.EventDescription IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("EventDescription = {0}", db.BuildParameterName("EventDescription"))
        End If
        If g_eventlog.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If g_eventlog.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If g_eventlog.ModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ModifiedBy = {0}", db.BuildParameterName("ModifiedBy"))
        End If
        If g_eventlog.ModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sb.ToString()) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ModifiedOn = {0}", db.BuildParameterName("ModifiedOn"))
        End If

        If sb.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  EventLogId = {0}", db.BuildParameterName("EventLogId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        sb.Insert(0, "update g_EventLog set ")
        dbCommand = db.GetSqlStringCommand(sb.ToString())

        If g_eventlog.ModuleId.HasValue Then
            If g_eventlog.ModuleId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, g_eventlog.ModuleId)
            End If
        End If
        If g_eventlog.TimeStamp.HasValue Then
            If g_eventlog.TimeStamp.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TimeStamp"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TimeStamp"), DbType.DateTime, g_eventlog.TimeStamp)
            End If
        End If
        If g_eventlog.EventDescription IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EventDescription"), DbType.String, g_eventlog.EventDescription)
        End If
        If g_eventlog.CreatedBy.HasValue Then
            If g_eventlog.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_eventlog.CreatedBy)
            End If
        End If
        If g_eventlog.CreatedOn.HasValue Then
            If g_eventlog.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_eventlog.CreatedOn)
            End If
        End If
        If g_eventlog.ModifiedBy.HasValue Then
            If g_eventlog.ModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, g_eventlog.ModifiedBy)
            End If
        End If
        If g_eventlog.ModifiedOn.HasValue Then
            If g_eventlog.ModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, g_eventlog.ModifiedOn)
            End If
        End If

        If String.IsNullOrEmpty(criteria) OrElse (g_eventlog IsNot Nothing AndAlso g_eventlog.EventLogId.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EventLogId"), DbType.Int32, g_eventlog.EventLogId)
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

#Region " Delete "

    ''' <summary> 
    ''' Delete a record from g_EventLog
    ''' </summary> 
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    Public Overloads Shared Function Delete(ByVal g_eventlog As g_EventLog) As Integer
        Return Delete(g_eventlog, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from g_EventLog with in the given transaction 
    ''' </summary>
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    Public Overloads Shared Function Delete(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction) As Integer
        Return Delete(g_eventlog, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete a record from g_EventLog with in the given transaction 
    ''' </summary>
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Delete(ByVal g_eventlog As g_EventLog, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_eventlog, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete records from g_EventLog according to given Criteria
    ''' </summary>
    ''' <param name="criteria">Specifies the sql criteria for the delete command . e.g. "EventLogId = 1" </param> 
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Delete records from g_EventLog according to given Criteria
    ''' </summary>
    ''' <param name="criteria">Specifies the sql criteria for the delete command . e.g. "EventLogId = 1" </param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    ''' <summary>
    ''' Delete records from g_EventLog according to given Criteria
    ''' </summary>
    ''' <param name="criteria">Specifies the sql criteria for the delete command . e.g. "EventLogId = 1" </param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Delete records from g_EventLog according to given Criteria
    ''' </summary>
    ''' <param name="g_eventlog">g_EventLog Class.</param> 
    ''' <param name="criteria">Specifies the sql criteria for the delete command . e.g. "EventLogId =@EventLogId" </param> 
    ''' <param name="transaction">Specifies the transaction object.</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Delete(ByVal g_eventlog As g_EventLog, ByVal criteria As String, ByVal transaction As DbTransaction _
                                             , ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sb As New StringBuilder

        sb.AppendFormat("delete from g_EventLog")

        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where EventLogId =  {0}", db.BuildParameterName("EventLogId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sb.ToString())

        If String.IsNullOrEmpty(criteria) OrElse (g_eventlog IsNot Nothing AndAlso g_eventlog.EventLogId.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EventLogId"), DbType.Int32, g_eventlog.EventLogId)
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

#Region " Retrieve "

    ''' <summary> 
    ''' Retrieve a record from g_EventLog according to given Criteria 
    ''' </summary> 
    ''' <param name="criteria">Specifies the sql criteria for retrieve command . e.g. "EventLogId = 1" </param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_EventLog)
        Dim sqlCommand As String = "select * from g_EventLog"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbDataReader As DbDataReader = Nothing

        Try
            dbDataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return BuildList(dbDataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dbDataReader Is Nothing AndAlso Not dbDataReader.IsClosed Then
                dbDataReader.Close()
            End If
        End Try
    End Function

    ''' <summary> 
    ''' Retrieve all records from g_EventLog 
    ''' </summary> 
    Public Overloads Shared Function Retrieve() As List(Of g_EventLog)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary> 
    ''' Retrieve a record from g_EventLog according to given Criteria 
    ''' </summary> 
    ''' <param name="criteria">Specifies the sql criteria for retrieve command . e.g. "EventLogId = 1" </param> 
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of g_EventLog)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary> 
    ''' Retrieve a record from g_EventLog with given Key
    ''' </summary> 
    ''' <param name="eventlogid">Key (Primary and Alternate) column of type 'System.Int32' .</param> 
    ''' <param name="connectionStringName">Specifies to use the given connection string name to connect to the database.</param> 
    Public Overloads Shared Function RetrieveByKey(ByVal eventlogid As Int32, ByVal connectionStringName As String) As g_EventLog

        Dim g_eventlogList As List(Of g_EventLog) = Retrieve(String.Format("EventLogId = {0}", eventlogid), connectionStringName)

        If g_eventlogList.Count = 0 Then
            Return Nothing
        End If

        Return g_eventlogList.Item(0)
    End Function

    ''' <summary> 
    ''' Retrieve a record from g_EventLog with given Key
    ''' </summary> 
    ''' <param name="eventlogid">Key (Primary and Alternate) column of type 'System.Int32' .</param> 
    Public Overloads Shared Function RetrieveByKey(ByVal eventlogid As Int32) As g_EventLog

        Return RetrieveByKey(eventlogid, String.Empty)
    End Function
#End Region

#Region " Build List "

    ''' <summary> 
    ''' Builds a record from g_EventLog from the given Data Reader
    ''' </summary> 
    ''' <param name="dataReader">Specifies the Data Reader object to read data from Database.</param> 
    Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_EventLog)

        Dim g_eventlogList As New List(Of g_EventLog)
        Dim eventLog As g_EventLog

        While dataReader.Read()
            eventLog = New g_EventLog()

            If Not IsDBNull(dataReader("EventLogId")) Then
                eventLog.EventLogId = CType(dataReader("EventLogId"), Int32)
            End If

            If Not IsDBNull(dataReader("ModuleId")) Then
                eventLog.ModuleId = CType(dataReader("ModuleId"), Int32)
            End If

            If Not IsDBNull(dataReader("TimeStamp")) Then
                eventLog.TimeStamp = CType(dataReader("TimeStamp"), DateTime)
            End If

            If Not IsDBNull(dataReader("EventDescription")) Then
                eventLog.EventDescription = CType(dataReader("EventDescription"), String)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                eventLog.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                eventLog.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("ModifiedBy")) Then
                eventLog.ModifiedBy = CType(dataReader("ModifiedBy"), Int32)
            End If

            If Not IsDBNull(dataReader("ModifiedOn")) Then
                eventLog.ModifiedOn = CType(dataReader("ModifiedOn"), DateTime)
            End If

            g_eventlogList.Add(eventLog)
        End While

        Return g_eventlogList

    End Function
#End Region

#Region " To List of Objects "

    ''' <summary> 
    ''' Converts the given DataTable into the List of g_EventLog objects
    ''' </summary> 
    ''' <param name="dt">Specifies the DataTable.</param> 
    Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_EventLog)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim g_eventlogList As New List(Of g_EventLog)
        Dim eventLog As New g_EventLog
        Dim propArray As PropertyInfo() = eventLog.GetType().GetProperties()
        Dim row As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            eventLog = New g_EventLog
            For Each prop As PropertyInfo In propArray
                If row(prop.Name) Is System.DBNull.Value Then
                    prop.SetValue(eventLog, Nothing, Nothing)
                Else
                    prop.SetValue(eventLog, row(prop.Name), Nothing)
                End If
            Next
            g_eventlogList.Add(eventLog)
        Next i
        eventLog = Nothing
        propArray = Nothing

        Return g_eventlogList
    End Function
#End Region

#Region " To Data Table "

    ''' <summary> 
    ''' Converts the List of g_EventLog objects into the DataTable
    ''' </summary> 
    ''' <param name="g_eventlogList">Specifies the List Of g_EventLog .</param> 
    Public Overloads Shared Function ToDataTable(ByVal g_eventlogList As List(Of g_EventLog)) As DataTable

        If g_eventlogList.Count = 0 Then
            Return Nothing
        End If
        Dim eventLog As g_EventLog
        Dim propArray As PropertyInfo() = g_eventlogList.Item(0).GetType().GetProperties()

        Dim dt As New DataTable
        For Each prop As PropertyInfo In propArray
            If prop.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString.Substring(prop.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next
        Dim row As DataRow
        For i As Integer = 0 To g_eventlogList.Count - 1
            eventLog = g_eventlogList.Item(i)
            row = dt.NewRow
            For Each prop As PropertyInfo In propArray
                If prop.GetValue(eventLog, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(eventLog, Nothing)
                End If
            Next
            dt.Rows.Add(row)
        Next
        row = Nothing
        propArray = Nothing
        Return dt
    End Function

#End Region

End Class

End Namespace

#End Region
