#Region "Namespaces"

Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer

    #Region "sms_logDalc Base Class"
    ''' <summary>
    ''' Encapsulates the data access methods for the sms_log table in the database
    ''' </summary>
    
    Public Class sms_logDalc

        Public Sub New()
        End Sub

        #Region "Insert Methods"
        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Sub Insert(sms_log As Model.sms_log)
            Dim logId As Integer = 0
            Insert(sms_log, Nothing, String.Empty, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Sub Insert(sms_log As Model.sms_log, connectionStringName As String)
            Dim logId As Integer = 0
            Insert(sms_log, Nothing, connectionStringName, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.  Returns the newly generated key in logId.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Sub Insert(sms_log As Model.sms_log, ByRef logId As Int32)
            Insert(sms_log, Nothing, String.Empty, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.  Returns the newly generated key in logId.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Sub Insert(sms_log As Model.sms_log, connectionStringName As String, ByRef logId As Int32)
            Insert(sms_log, Nothing, connectionStringName, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.  Returns the newly generated key in logId.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        Public Shared Sub Insert(sms_log As Model.sms_log, transaction As DbTransaction, ByRef logId As Int32)
            Insert(sms_log, transaction, String.Empty, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Sub Insert(sms_log As Model.sms_log, transaction As DbTransaction, connectionStringName As String)
            Dim logId As Integer = 0
            Insert(sms_log, transaction, connectionStringName, logId)
        End Sub


         ''' <summary>
         ''' Inserts a new row into the sms_log table in the database.
         ''' </summary>
         ''' <param name="sms_log">The sms_log to be inserted.</param>
         ''' <param name="transaction">The transaction to be used.</param>
         ''' <remarks>The database connectionString name will be picked from config file.</remarks>
        Public Shared Sub Insert(sms_log As Model.sms_log, transaction As DbTransaction)
            Dim logId As Int32 = 0
            Insert(sms_log, transaction, String.Empty, logId)
        End Sub

        ''' <summary>
        ''' Inserts a new row into the sms_log table in the database.  Returns the newly generated key in logId.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be inserted.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Sub Insert(sms_log As Model.sms_log, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef logId As Int32)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sql As New StringBuilder

            sql.Append("insert into sms_log(")
            
            sql.Append("[phoneNo], [message], [entrytime], [isFailed]")
            sql.Append(") values( ")
            sql.AppendFormat("{0}", db.BuildParameterName("phoneNo"))
            sql.AppendFormat(", {0}", db.BuildParameterName("message"))
            sql.AppendFormat(", {0}", db.BuildParameterName("entrytime"))
            sql.AppendFormat(", {0}", db.BuildParameterName("isFailed"))
            
            sql.Append(")")
            sql.Append(" select scope_identity()")
            sqlCommand = db.GetSqlStringCommand(sql.ToString())
            
            Dim value As Object
            If sms_log.phoneNo.HasValue = True Then
                value = sms_log.phoneNo
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("phoneNo"), DbType.Decimal, value)

            If Not sms_log.message Is Nothing Then
                value = sms_log.message
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("message"), DbType.String, value)

            If sms_log.entrytime.HasValue = True AndAlso sms_log.entrytime.Value <> DateTime.MinValue Then
                value = sms_log.entrytime
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("entrytime"), DbType.DateTime, value)

            If sms_log.isFailed.HasValue = True Then
                value = sms_log.isFailed
            Else
                value = DBNull.Value
            End If
            db.AddInParameter(sqlCommand, db.BuildParameterName("isFailed"), DbType.Boolean, value)

            Try
                If transaction Is Nothing Then
                    logId = CInt(db.ExecuteScalar(sqlCommand))
                Else
                    logId = CInt(db.ExecuteScalar(sqlCommand, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
        #End Region

        #Region "Update Methods"
        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Update(sms_log As Model.sms_log) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        Public Shared Function Update(sms_log As Model.sms_log, transaction As DbTransaction) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Function Update(sms_log As Model.sms_log, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function


        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Update(sms_log As Model.sms_log, criteria As String) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function


        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Function Update(sms_log As Model.sms_log, criteria As String, connectionStringName As String) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <remarks>The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Update(sms_log As Model.sms_log, criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Int32 = Update(sms_log, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the sms_log table.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be updated.</param>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Function Update(sms_log As Model.sms_log, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sql As New StringBuilder

            If sms_log.phoneNo.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("phoneNo = {0}", db.BuildParameterName("phoneNo"))
            End If

            If Not sms_log.message Is Nothing Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("message = {0}", db.BuildParameterName("message"))
            End If

            If sms_log.entrytime.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("entrytime = {0}", db.BuildParameterName("entrytime"))
            End If

            If sms_log.isFailed.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString()) Then
                    sql.Append(", ")
                End If
                sql.AppendFormat("isFailed = {0}", db.BuildParameterName("isFailed"))
            End If


            If sql.Length = 0 Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                sql.AppendFormat("  where  logId = {0}", db.BuildParameterName("logId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            sql.Insert(0, "update sms_log set ")
            sqlCommand = db.GetSqlStringCommand(sql.ToString())

            If sms_log.phoneNo.HasValue Then
                If sms_log.phoneNo = Decimal.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("phoneNo"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("phoneNo"), DbType.Decimal, sms_log.phoneNo)
                End If
            End If

            If Not sms_log.message Is Nothing Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("message"), DbType.String, sms_log.message)
            End If

            If sms_log.entrytime.HasValue Then
                If sms_log.entrytime = DateTime.MinValue Then
                    db.AddInParameter(sqlCommand, db.BuildParameterName("entrytime"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(sqlCommand, db.BuildParameterName("entrytime"), DbType.DateTime, sms_log.entrytime)
                End If
            End If

            If sms_log.isFailed.HasValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("isFailed"), DbType.Boolean, sms_log.isFailed)
            End If


            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("logId"), DbType.Int32, sms_log.logId)
            End If

            Try
                Dim rowsAffected As Integer
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
        #End Region

        #Region "Delete Methods"
        ''' <summary>
        ''' Deletes a record from the sms_log table by its primary key.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be deleted.</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Delete(sms_log As Model.sms_log) As Integer
            Dim rowsAffected As Int32 = Delete(sms_log, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function


        ''' <summary>
        ''' Deletes a record from the sms_log table by its primary key.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be deleted.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <remarks>The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Delete(sms_log As Model.sms_log, transaction As DbTransaction) As Integer
            Dim rowsAffected As Int32 = Delete(sms_log, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the sms_log table by its primary key.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be deleted.</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Function Delete(sms_log As Model.sms_log, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim rowsAffected As Int32 = Delete(sms_log, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes the records from the sms_log table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Delete(criteria As String) As Integer
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes the records from the sms_log table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes the records from the sms_log table that match the criteria.
        ''' </summary>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <remarks>The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim rowsAffected As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the sms_log table by primary key or by criteria.
        ''' </summary>
        ''' <param name="sms_log">The sms_log to be deleted.</param>
        ''' <param name="criteria">The criteria to be used as part of where clause</param>
        ''' <param name="transaction">The transaction to be used.</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        Public Shared Function Delete(sms_log As Model.sms_log, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sql As New StringBuilder
            sql.AppendFormat("delete from sms_log")
            Dim sqlCommand As DbCommand

            If (String.IsNullOrEmpty(criteria)) Then
                sql.AppendFormat(" where logId =  {0}", db.BuildParameterName("logId"))
            Else
                sql.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = db.GetSqlStringCommand(sql.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("logId"), DbType.Int32, sms_log.logId)
            End If

            Try
                Dim rowsAffected As Integer
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
                End If

                Return rowsAffected
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
        #End Region

        #Region "Select Methods"
        ''' <summary>
        ''' Selects records from the sms_log table.
        ''' </summary>
        ''' <param name="criteria">The criteria to be used as part of select clause</param>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of Model.sms_log)
            Dim selectSql As String = "select * from sms_log"
            If Not String.IsNullOrEmpty(criteria) Then
                selectSql += " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, selectSql), DbDataReader)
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
        ''' Selects all records from the sms_log table.
        ''' </summary>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Retrieve() As List(Of Model.sms_log)
            Dim smslogList As List(Of Model.sms_log) = Retrieve(String.Empty, String.Empty)
            Return smslogList
        End Function

        ''' <summary>
        ''' Selects records from the sms_log table.
        ''' </summary>
        ''' <param name="criteria">The criteria to be used as part of select clause</param>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function Retrieve(criteria As String) As List(Of Model.sms_log)
            Dim smslogList As List(Of Model.sms_log) = Retrieve(criteria, String.Empty)
            Return smslogList
        End Function

        ''' <summary>
        ''' Selects a single record from the sms_log table.
        ''' </summary>
        ''' <param name="connectionStringName">The connection string name to be used.</param>
        ''' <remarks>No transaction is used.</remarks>
        Public Shared Function RetrieveByKey(logid As Int32, connectionStringName As String) As Model.sms_log

            Dim smslogList As List(Of Model.sms_log) = Retrieve(String.Format("logId = {0}", logid), connectionStringName)
            If smslogList.Count = 0 Then
                Return Nothing
            Else
                Return smslogList(0)
            End If
        End Function

        ''' <summary>
        ''' Selects a single record from the sms_log table.
        ''' </summary>
        ''' <remarks>No transaction is used. The database connectionString name will be picked from config file.</remarks>
        Public Shared Function RetrieveByKey(logid As Int32) As Model.sms_log
            Dim sms_log As Model.sms_log = RetrieveByKey(logid, String.Empty)
            Return sms_log
        End Function

        #End Region

        #Region "Private Methods"
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of Model.sms_log)
            Dim smslogList As New List(Of Model.sms_log)
            Dim sms_log As Model.sms_log
            While dataReader.Read()
                sms_log = New Model.sms_log()
                If Not IsDBNull(dataReader("logId")) Then _
                        sms_log.logId = CInt(dataReader("logId"))
                If Not IsDBNull(dataReader("phoneNo")) Then _
                        sms_log.phoneNo = CDec(dataReader("phoneNo"))
                If Not IsDBNull(dataReader("message")) Then _
                        sms_log.message = CStr(dataReader("message"))
                If Not IsDBNull(dataReader("entrytime")) Then _
                        sms_log.entrytime = CDate(dataReader("entrytime"))
                If Not IsDBNull(dataReader("isFailed")) Then _
                        sms_log.isFailed = CBool(dataReader("isFailed"))

                smslogList.Add(sms_log)
            End While
            Return smslogList
        End Function

        #End Region
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of sms_log)
            If (dt.Rows.Count = 0) Then Return Nothing
            Dim sms_logList As New List(Of sms_log)
            Dim sms_log As New sms_log()
            Dim objProp As System.Reflection.PropertyInfo() = sms_log.[GetType]().GetProperties()
            Dim row As DataRow

            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                sms_log = New sms_log()

                For Each property1 As System.Reflection.PropertyInfo In objProp
                    If row(property1.Name) Is DBNull.Value Then
                        property1.SetValue(sms_log, Nothing, Nothing)
                    Else
                        property1.SetValue(sms_log, row(property1.Name), Nothing)
                    End If
                Next

                sms_logList.Add(sms_log)
            Next

            sms_log = Nothing
            objProp = Nothing

            Return sms_logList
        End Function


        Public Shared Function ToDataTable(sms_logList As List(Of sms_log)) As DataTable
            If (sms_logList.Count = 0) Then Return Nothing
            Dim objProp As System.Reflection.PropertyInfo() = sms_logList(0).[GetType]().GetProperties()
            Dim dt As New DataTable
            Dim i As Integer = 0
            While i < objProp.Length
                Dim p As System.Reflection.PropertyInfo = objProp(i)
                If p.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                i += 1
            End While
            i = 0
            While i < sms_logList.Count
                Dim sms_log As sms_log = sms_logList(i)
                Dim row As DataRow = dt.NewRow()
                For Each property1 As System.Reflection.PropertyInfo In objProp
                    If property1.GetValue(sms_log, Nothing) Is Nothing Then
                        row(property1.Name) = DBNull.Value
                    Else
                        row(property1.Name) = property1.GetValue(sms_log, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                i += 1
            End While
            objProp = Nothing
            Return dt
        End Function

    End Class
    #End Region

End Namespace
