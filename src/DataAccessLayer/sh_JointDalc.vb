#Region "Namespace"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
    Public Class sh_JointDalc

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <returns>(ByVal void)</returns>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint)

            'This overload calls the main Insert method with transaction as null and connectionStringname as empty string
            Insert(sh_joint, Nothing, String.Empty, Nothing)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <returns>(ByVal void)</returns>
        ''' <remarks>
        ''' This overload calls the main Insert method with transaction as null and connection string name from the calling method
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal connectionStringName As String)

            Insert(sh_joint, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="JointId">(ByRef Integer JointId)</param>
        ''' <returns>(ByVal void)</returns>
        ''' <remarks>
        ''' This overload calls the main Insert method with transaction as null and connection string name as empty string
        ''' and returns JointId
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByRef JointId As Integer)

            Insert(sh_joint, Nothing, String.Empty, JointId)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="JointId">(ByRef Integer JointId)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal void)</returns>
        ''' <remarks>
        ''' This overload calls the main Insert method with transaction as null and connectionStringName from the calling method
        ''' and returns JointId
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal connectionStringName As String, ByRef JointId As Integer)

            Insert(sh_joint, Nothing, connectionStringName, JointId)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="JointId">(ByRef Integer JointId)</param>
        ''' <remarks>
        ''' This overload calls the main Insert method with transaction from the calling method 
        ''' with connection string name as empty string and returns JointId
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction, ByRef JointId As Integer)

            Insert(sh_joint, transaction, String.Empty, JointId)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <remarks>This overload calls the main Insert method with transaction and connection string name from the calling method</remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Insert(sh_joint, transaction, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <remarks>
        ''' This overload calls the main Insert method with transaction and connection string name as empty string 
        ''' from the calling method
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction)

            Insert(sh_joint, transaction, String.Empty, Nothing)
        End Sub

        ''' <summary>
        ''' Persists a new record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <param name="JointId">(ByRef Integer JointId)</param>
        ''' <returns>(ByVal void)</returns>
        ''' <remarks>
        ''' This is the main insert method that is called from all other overloads 
        ''' with the specified transaction and connection string name from the calling method and returns JointId
        ''' </remarks>
        Public Shared Sub Insert(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef JointId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim command As DbCommand
            Dim contextParameterValue As Object

            Dim sbInsertSQL As New StringBuilder
            sbInsertSQL.Append("insert into sh_Joint(")
            sbInsertSQL.Append("[MemberId], [JointName], [Address1], [Address2], [Address3], [Age]")
            sbInsertSQL.Append(") values( ")
            sbInsertSQL.AppendFormat("{0}", db.BuildParameterName("MemberId"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("JointName"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Address1"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Address2"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Address3"))
            sbInsertSQL.AppendFormat(", {0}", db.BuildParameterName("Age"))
            sbInsertSQL.Append(")")
            sbInsertSQL.Append(" select scope_identity()")
            command = db.GetSqlStringCommand(sbInsertSQL.ToString())

            If (sh_joint.MemberId.HasValue) Then
                contextParameterValue = sh_joint.MemberId
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("MemberId"), DbType.Int32, contextParameterValue)

            If (sh_joint.JointName IsNot Nothing) Then
                contextParameterValue = sh_joint.JointName
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("JointName"), DbType.String, contextParameterValue)

            If (sh_joint.Address1 IsNot Nothing) Then
                contextParameterValue = sh_joint.Address1
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Address1"), DbType.String, contextParameterValue)

            If (sh_joint.Address2 IsNot Nothing) Then
                contextParameterValue = sh_joint.Address2
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Address2"), DbType.String, contextParameterValue)

            If (sh_joint.Address3 IsNot Nothing) Then
                contextParameterValue = sh_joint.Address3
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Address3"), DbType.String, contextParameterValue)

            If (sh_joint.Age.HasValue) Then
                contextParameterValue = sh_joint.Age
            Else
                contextParameterValue = DBNull.Value
            End If
            db.AddInParameter(command, db.BuildParameterName("Age"), DbType.Int32, contextParameterValue)

            Try
                If (transaction Is Nothing) Then
                    JointId = CInt(db.ExecuteScalar(command))
                Else
                    JointId = CInt(db.ExecuteScalar(command, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

        ''' <summary>
        ''' Updates a record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with criteria as null, transaction as null 
        ''' with connection string name as empty string and returns numberOfRecords 
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint) As Integer

            Return Update(sh_joint, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with criteria as null, transaction from the calling method
        ''' and connection string name as empty string and returns numberOfRecords 
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction) As Integer

            Return Update(sh_joint, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Updates a record in the sh_Joint table
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with criteria as null, transaction and connection string name from the calling method 
        ''' and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Update(sh_joint, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the sh_Joint table.
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with transaction as null and 
        ''' connection string name as empty string and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal criteria As String) As Integer

            Return Update(sh_joint, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the sh_Joint table.
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with transaction as null and 
        ''' connection string name from the calling method and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(sh_joint, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Updates a record in the sh_Joint table.
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Update method with connection string name as empty string
        ''' and transaction from the calling method and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(sh_joint, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the sh_Joint table.
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This is the main update method that is called from all other overloads 
        ''' with the specified criteria ,transaction and connection string name from the calling method 
        ''' and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Update(ByVal sh_joint As sh_Joint, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbUpdateSQL As New StringBuilder
            Dim command As DbCommand

            If (sh_joint.MemberId.HasValue) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("MemberId = {0}", db.BuildParameterName("MemberId"))
            End If

            If (sh_joint.JointName IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("JointName = {0}", db.BuildParameterName("JointName"))
            End If

            If (sh_joint.Address1 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Address1 = {0}", db.BuildParameterName("Address1"))
            End If

            If (sh_joint.Address2 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Address2 = {0}", db.BuildParameterName("Address2"))
            End If

            If (sh_joint.Address3 IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Address3 = {0}", db.BuildParameterName("Address3"))
            End If

            If (sh_joint.Age.HasValue) Then
                If Not String.IsNullOrEmpty(sbUpdateSQL.ToString()) Then
                    sbUpdateSQL.Append(", ")
                End If
                sbUpdateSQL.AppendFormat("Age = {0}", db.BuildParameterName("Age"))
            End If

            If sbUpdateSQL.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sbUpdateSQL.AppendFormat("  where  JointId = {0}", db.BuildParameterName("JointId"))
            Else
                sbUpdateSQL.AppendFormat(" where {0}", criteria)
            End If

            sbUpdateSQL.Insert(0, "update sh_Joint set ")

            command = db.GetSqlStringCommand(sbUpdateSQL.ToString())

            If (sh_joint.MemberId.HasValue) Then


                If sh_joint.MemberId.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("MemberId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("MemberId"), DbType.Int32, sh_joint.MemberId)
                End If

            End If

            If (sh_joint.JointName IsNot Nothing) Then


                db.AddInParameter(command, db.BuildParameterName("JointName"), DbType.String, sh_joint.JointName)

            End If

            If (sh_joint.Address1 IsNot Nothing) Then


                db.AddInParameter(command, db.BuildParameterName("Address1"), DbType.String, sh_joint.Address1)

            End If

            If (sh_joint.Address2 IsNot Nothing) Then


                db.AddInParameter(command, db.BuildParameterName("Address2"), DbType.String, sh_joint.Address2)

            End If

            If (sh_joint.Address3 IsNot Nothing) Then


                db.AddInParameter(command, db.BuildParameterName("Address3"), DbType.String, sh_joint.Address3)

            End If

            If (sh_joint.Age.HasValue) Then


                If sh_joint.Age.Value = Integer.MinValue Then
                    db.AddInParameter(command, db.BuildParameterName("Age"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(command, db.BuildParameterName("Age"), DbType.Int32, sh_joint.Age)
                End If

            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("JointId"), DbType.Int32, sh_joint.JointId)
            End If
            Dim numberOfRecordsAffected As Integer

            Try
                If (transaction Is Nothing) Then
                    numberOfRecordsAffected = db.ExecuteNonQuery(command)
                Else
                    numberOfRecordsAffected = db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return numberOfRecordsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the sh_Joint table by a composite primary key
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with criteria as null, transaction as null 
        ''' with connection string name as empty string and returns numberOfRecords 
        ''' </remarks>
        Public Shared Function Delete(ByVal sh_joint As sh_Joint) As Integer

            Return Delete(sh_joint, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the sh_Joint table by a composite primary key
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with criteria as null, transaction from the calling method
        ''' and connection string name as empty string and returns numberOfRecords 
        ''' </remarks>
        Public Shared Function Delete(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction) As Integer

            Return Delete(sh_joint, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Deletes a record from the sh_Joint table by a composite primary key
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with criteria as null, transaction and 
        ''' connection string name from the calling method and returns numberOfRecords 
        ''' </remarks>
        Public Shared Function Delete(ByVal sh_joint As sh_Joint, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(sh_joint, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        '''  Deletes record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with a sh_Joint object of sh_JointDetails as null, 
        ''' transaction as null and connection string name as empty string and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        '''  Deletes record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with a sh_Joint object of sh_JointDetails as null, 
        ''' transaction as null and connection string name from the calling method and returns numberOfRecords
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        '''  Deletes record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords) </returns>
        ''' <remarks>
        ''' This overload calls the main Delete method with a sh_Joint object of sh_JointDetails as null,
        ''' transaction from the calling method and connection string name as empty string 
        ''' and returns numberOfRecords.
        ''' </remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This is the main Delete method that is called from all other overloads.
        ''' Deletes a record from the sh_Joint table by a composite primary key 
        ''' or deletes record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="sh_joint">(ByVal sh_Joint object of sh_JointDetails)</param>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="transaction">(ByVal transaction from the calling method)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal Integer numberOfRecords)</returns>
        ''' <remarks>
        ''' Deletes a record from the sh_Joint table by a composite primary key
        ''' </remarks>               
        ''' <remarks>
        ''' Deletes record(s) from the sh_Joint table for the specified criteria 
        ''' </remarks>               
        Public Shared Function Delete(ByVal sh_joint As sh_Joint, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbWhere As New StringBuilder
            sbWhere.AppendFormat("delete from sh_Joint")

            If String.IsNullOrEmpty(criteria) Then
                sbWhere.AppendFormat(" where JointId =  {0}", db.BuildParameterName("JointId"))
            Else
                sbWhere.AppendFormat(" where {0}", criteria)
            End If

            Dim command As DbCommand = db.GetSqlStringCommand(sbWhere.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(command, db.BuildParameterName("JointId"), DbType.Int32, sh_joint.JointId)
            End If

            Dim numberOfRowsAffected As Integer

            Try
                If transaction Is Nothing Then
                    numberOfRowsAffected = db.ExecuteNonQuery(command)
                Else
                    numberOfRowsAffected = db.ExecuteNonQuery(command, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If command.Connection IsNot Nothing Then
                        If command.Connection.State = ConnectionState.Open Then
                            command.Connection.Close()
                        End If
                    End If
                End If
            End Try

            Return numberOfRowsAffected

        End Function

        ''' <summary>
        '''  Retrieves record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <returns>(ByVal List of sh_Joint objects)</returns>
        ''' <remarks>
        ''' This overload calls the main Retrieve method with connection string name as empty string
        ''' and returns List of sh_Joint
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_Joint)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        '''  Retrieves all records from the sh_Joint table
        ''' </summary>
        ''' <returns>(ByVal List of sh_Joint objects)</returns>
        ''' <remarks>
        ''' This overload calls the main Retrieve method with criteria and connection string name as empty string
        ''' and returns List of sh_Joint
        ''' </remarks>
        Public Shared Function Retrieve() As List(Of sh_Joint)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Retrieves record(s) from the sh_Joint table by a composite primary key.
        ''' </summary>
        ''' <param name="jointid">(ByVal Integer jointid)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal sh_Joint object of sh_JointDetails)</returns>
        ''' <remarks>
        ''' Checks the count if no records found then returns null otherwise 
        ''' returns sh_Joint object of sh_JointDetails
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal jointid As Integer, ByVal connectionStringName As String) As sh_Joint

            Dim sh_jointList As List(Of sh_Joint) = sh_JointDalc.Retrieve(String.Format("JointId = {0}", jointid), connectionStringName)
            If sh_jointList.Count = 0 Then
                Return Nothing
            Else
                Return sh_jointList.Item(0)
            End If

        End Function

        ''' <summary>
        ''' Retrieves record(s) from the sh_Joint table by a composite primary key.
        ''' </summary>
        ''' <param name="jointid">(ByVal Integer jointid)</param>
        ''' <returns>(ByVal sh_Joint object of sh_JointDetails)</returns>
        ''' <remarks>
        ''' This overload calls the method RetrieveByKey with connection string name as empty string
        ''' and returns object of sh_Joint.
        ''' </remarks>
        Public Shared Function RetrieveByKey(ByVal jointid As Integer) As sh_Joint

            Return RetrieveByKey(jointid, String.Empty)

        End Function

        ''' <summary>
        '''  Retrieves record(s) from the sh_Joint table for the specified criteria
        ''' </summary>
        ''' <param name="criteria">(ByVal criteria as string)</param>
        ''' <param name="connectionStringName">(ByVal connection string name from the calling method)</param>
        ''' <returns>(ByVal List of sh_Joint objects)</returns>
        ''' <remarks>
        ''' Creates the command object, opens the connection, execute the SELECT query
        ''' and closes the connection returning a List of sh_Joint 
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_Joint)

            Dim sqlQuery As String = "select * from sh_Joint"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = String.Concat(sqlQuery, " where ", criteria)
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(System.Data.CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try


        End Function

        ''' <summary>
        ''' Private method that builds a list of sh_Joint objects of sh_JointDetails
        ''' </summary>
        ''' <param name="dataReader">(ByVal DbDataReader dataReader)</param>
        ''' <returns>(ByVal List of sh_Joint )</returns>
        ''' <remarks>
        ''' This method sets all the values in the parameters passed and returns a List of 
        ''' objects of sh_Joint 
        ''' </remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_Joint)

            Dim sh_jointList As New List(Of sh_Joint)
            Dim joint As sh_Joint

            While dataReader.Read()
                joint = New sh_Joint()

                If Not IsDBNull(dataReader("JointId")) Then
                    joint.JointId = CInt(dataReader("JointId"))
                End If
                If Not IsDBNull(dataReader("MemberId")) Then
                    joint.MemberId = CInt(dataReader("MemberId"))
                End If
                If Not IsDBNull(dataReader("JointName")) Then
                    joint.JointName = CStr(dataReader("JointName"))
                End If
                If Not IsDBNull(dataReader("Address1")) Then
                    joint.Address1 = CStr(dataReader("Address1"))
                End If
                If Not IsDBNull(dataReader("Address2")) Then
                    joint.Address2 = CStr(dataReader("Address2"))
                End If
                If Not IsDBNull(dataReader("Address3")) Then
                    joint.Address3 = CStr(dataReader("Address3"))
                End If
                If Not IsDBNull(dataReader("Age")) Then
                    joint.Age = CInt(dataReader("Age"))
                End If

                sh_jointList.Add(joint)
            End While

            Return sh_jointList

        End Function

        ''' <summary>
        ''' Method to convert a DataTable into a list of sh_Joint.
        ''' </summary>
        ''' <param name="dt">(ByVal dt as DataTable)</param>
        ''' <remarks>
        ''' This method checks if the data table has no rows returns null,
        ''' if rows are present builds a list of sh_Joint objects and 
        ''' returns the list.
        ''' </remarks>
        ''' <returns>(ByVal List sh_Joint objects)</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_Joint)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim sh_JointList As New List(Of sh_Joint)
            Dim joint As New sh_Joint
            Dim properties() As PropertyInfo = joint.GetType().GetProperties()
            For Each dr As DataRow In dt.Rows
                joint = New sh_Joint()
                For Each pi As PropertyInfo In properties
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(joint, Nothing, Nothing)
                    Else
                        pi.SetValue(joint, dr(pi.Name), Nothing)
                    End If
                Next
                sh_JointList.Add(joint)
            Next

            joint = Nothing
            properties = Nothing
            Return sh_JointList

        End Function

        ''' <summary>
        ''' Method to convert a list of sh_Joint objects into a DataTable.
        ''' </summary>
        ''' <param name="sh_jointList">(ByVal sh_JointList as List(Of sh_Joint))</param>
        ''' <returns>(ByVal DataTable dt)</returns>
        ''' <remarks>
        ''' This method checks if the list is empty returns null,
        ''' if rows are present builds a DataTable objects and 
        ''' returns the DataTable.
        ''' </remarks>
        Public Shared Function ToDataTable(ByVal sh_jointList As List(Of sh_Joint)) As DataTable

            If sh_jointList.Count = 0 Then
                Return Nothing
            End If

            Dim properties() As PropertyInfo = sh_jointList.Item(0).GetType().GetProperties()
            Dim dt As New DataTable
            For count As Integer = 0 To properties.Length - 1
                Dim pi As PropertyInfo = properties(count)
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If

            Next

            Dim dr As DataRow
            Dim joint As sh_Joint
            For count As Integer = 0 To sh_jointList.Count - 1
                joint = sh_jointList.Item(count)
                dr = dt.NewRow()
                For ipLoop As Integer = 0 To properties.Length - 1
                    Dim pi As PropertyInfo = properties(ipLoop)
                    If pi.GetValue(joint, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(joint, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            properties = Nothing
            Return dt

        End Function

    End Class
End Namespace
