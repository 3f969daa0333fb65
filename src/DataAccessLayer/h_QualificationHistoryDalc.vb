#Region "Namespace Reference"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

#Region "h_QualificationHistoryDALC Class"

    Public Class h_QualificationHistoryDalc

#Region "Public methods"

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory)
            Insert(h_qualificationhistory, Nothing, String.Empty, 0)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal connectionStringName As String)
            Insert(h_qualificationhistory, Nothing, connectionStringName, 0)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="QualificationHistoryId">A reference parameter</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByRef QualificationHistoryId As Integer)
            Insert(h_qualificationhistory, Nothing, String.Empty, QualificationHistoryId)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        ''' <param name="QualificationHistoryId">A reference parameter</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal connectionStringName As String, ByRef QualificationHistoryId As Integer)
            Insert(h_qualificationhistory, Nothing, connectionStringName, QualificationHistoryId)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="QualificationHistoryId">A reference parameter</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction, ByRef QualificationHistoryId As Integer)
            Insert(h_qualificationhistory, transaction, String.Empty, QualificationHistoryId)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(h_qualificationhistory, transaction, connectionStringName, 0)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction)
            Insert(h_qualificationhistory, transaction, String.Empty, 0)
        End Sub

        ''' <summary>
        '''     Used to insert a record into the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be inserted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string to use</param>
        ''' <param name="QualificationHistoryId">A reference parameter</param>
        Public Shared Sub Insert(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef QualificationHistoryId As Integer)

            'Get the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            'Create the SQL Command
            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into h_QualificationHistory(")
            sqlCommand.Append("[EmployeeId], [QualificationId], [Institute], [Percentage], [Grade], [PassingYear], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")

            sqlCommand.AppendFormat("{0}", db.BuildParameterName("EmployeeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("QualificationId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Institute"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Grade"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PassingYear"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            Dim tempObj As Object
            If h_qualificationhistory.EmployeeId.HasValue Then
                tempObj = h_qualificationhistory.EmployeeId
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, tempObj)

            If h_qualificationhistory.QualificationId.HasValue Then
                tempObj = h_qualificationhistory.QualificationId
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("QualificationId"), DbType.Int32, tempObj)

            If (Not h_qualificationhistory.Institute Is Nothing) Then
                tempObj = h_qualificationhistory.Institute
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Institute"), DbType.String, tempObj)

            If h_qualificationhistory.Percentage.HasValue Then
                tempObj = h_qualificationhistory.Percentage
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, tempObj)

            If (Not h_qualificationhistory.Grade Is Nothing) Then
                tempObj = h_qualificationhistory.Grade
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Grade"), DbType.String, tempObj)

            If h_qualificationhistory.PassingYear.HasValue Then
                tempObj = h_qualificationhistory.PassingYear
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("PassingYear"), DbType.Int32, tempObj)

            If h_qualificationhistory.CreatedBy.HasValue Then
                tempObj = h_qualificationhistory.CreatedBy
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tempObj)

            If h_qualificationhistory.CreatedOn.HasValue AndAlso h_qualificationhistory.CreatedOn.Value <> DateTime.MinValue Then
                tempObj = h_qualificationhistory.CreatedOn
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tempObj)

            If h_qualificationhistory.LastModifiedBy.HasValue Then
                tempObj = h_qualificationhistory.LastModifiedBy
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, tempObj)

            If h_qualificationhistory.LastModifiedOn.HasValue AndAlso h_qualificationhistory.LastModifiedOn.Value <> DateTime.MinValue Then
                tempObj = h_qualificationhistory.LastModifiedOn
            Else
                tempObj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, tempObj)
            Try
                If (transaction Is Nothing) Then
                    QualificationHistoryId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    QualificationHistoryId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
                Return
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory) As Integer
            Return Update(h_qualificationhistory, CStr(Nothing), Nothing, String.Empty)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction) As Integer
            Return Update(h_qualificationhistory, CStr(Nothing), transaction, String.Empty)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string </param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(h_qualificationhistory, CStr(Nothing), transaction, connectionStringName)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="criteria">Additional criteria to update the record(s)</param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal criteria As String) As Integer
            Return Update(h_qualificationhistory, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="criteria">Additional criteria to update the record(s)</param>
        ''' <param name="connectionStringName">Name of the connection string </param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(h_qualificationhistory, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="criteria">Additional criteria to update the record(s)</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(h_qualificationhistory, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        '''     Used to update h_QualificationHistory record in the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the entity to be updated</param>
        ''' <param name="criteria">Additional criteria to update the record(s)</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string </param>
        Public Shared Function Update(ByVal h_qualificationhistory As h_QualificationHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Get the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            'Create the SQL Command
            Dim sqlCommand As New StringBuilder
            Dim rowsAffected As Integer


            If h_qualificationhistory.EmployeeId.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
            End If
            If h_qualificationhistory.QualificationId.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("QualificationId = {0}", db.BuildParameterName("QualificationId"))
            End If
            If (Not h_qualificationhistory.Institute Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Institute = {0}", db.BuildParameterName("Institute"))
            End If
            If h_qualificationhistory.Percentage.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
            End If
            If (Not h_qualificationhistory.Grade Is Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Grade = {0}", db.BuildParameterName("Grade"))
            End If
            If h_qualificationhistory.PassingYear.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("PassingYear = {0}", db.BuildParameterName("PassingYear"))
            End If
            If h_qualificationhistory.CreatedBy.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If h_qualificationhistory.CreatedOn.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If h_qualificationhistory.LastModifiedBy.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If h_qualificationhistory.LastModifiedOn.HasValue Then
                If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If sqlCommand.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                'Primary key is treated as criteria when no criteria is passed
                sqlCommand.AppendFormat("  where  QualificationHistoryId = {0}", db.BuildParameterName("QualificationHistoryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update h_QualificationHistory set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If h_qualificationhistory.EmployeeId.HasValue Then
                If h_qualificationhistory.EmployeeId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, h_qualificationhistory.EmployeeId)
                End If
            End If
            If h_qualificationhistory.QualificationId.HasValue Then
                If h_qualificationhistory.QualificationId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("QualificationId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("QualificationId"), DbType.Int32, h_qualificationhistory.QualificationId)
                End If
            End If
            If (Not h_qualificationhistory.Institute Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Institute"), DbType.String, h_qualificationhistory.Institute)
            End If
            If h_qualificationhistory.Percentage.HasValue Then
                If h_qualificationhistory.Percentage.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, h_qualificationhistory.Percentage)
                End If
            End If
            If (Not h_qualificationhistory.Grade Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Grade"), DbType.String, h_qualificationhistory.Grade)
            End If
            If h_qualificationhistory.PassingYear.HasValue Then
                If h_qualificationhistory.PassingYear.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassingYear"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PassingYear"), DbType.Int32, h_qualificationhistory.PassingYear)
                End If
            End If
            If h_qualificationhistory.CreatedBy.HasValue Then
                If h_qualificationhistory.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, h_qualificationhistory.CreatedBy)
                End If
            End If
            If h_qualificationhistory.CreatedOn.HasValue Then
                If h_qualificationhistory.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_qualificationhistory.CreatedOn)
                End If
            End If
            If h_qualificationhistory.LastModifiedBy.HasValue Then
                If h_qualificationhistory.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_qualificationhistory.LastModifiedBy)
                End If
            End If
            If h_qualificationhistory.LastModifiedOn.HasValue Then
                If h_qualificationhistory.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_qualificationhistory.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                'Primary key is treated as criteria when no criteria is passed
                db.AddInParameter(dbCommand, db.BuildParameterName("QualificationHistoryId"), DbType.Int32, h_qualificationhistory.QualificationHistoryId)
            End If
            Try
                If (transaction Is Nothing) Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return rowsAffected

        End Function

        ''' <summary>
        '''     Used to delete a record from the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the record to be deleted</param>
        Public Shared Function Delete(ByVal h_qualificationhistory As h_QualificationHistory) As Integer
            Return Delete(h_qualificationhistory, CStr(Nothing), Nothing, String.Empty)
        End Function

        ''' <summary>
        '''     Used to delete a record from the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the record to be deleted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        Public Shared Function Delete(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction) As Integer
            Return Delete(h_qualificationhistory, CStr(Nothing), transaction, String.Empty)
        End Function

        ''' <summary>
        '''     Used to delete a record from the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the record to be deleted</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function Delete(ByVal h_qualificationhistory As h_QualificationHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(h_qualificationhistory, CStr(Nothing), transaction, connectionStringName)
        End Function

        ''' <summary>
        '''     Used to delete record(s) from the table h_QualificationHistory based on the given criteria
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="criteria">Represents the criteria</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function


        ''' <summary>
        '''     Used to delete record(s) from the table h_QualificationHistory based on the given criteria
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="criteria">Represents the criteria</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        '''     Used to delete record(s) from the table h_QualificationHistory based on the given criteria
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="criteria">Represents the criteria</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        '''     Used to delete record(s) from the table h_QualificationHistory based on the given criteria
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="h_qualificationhistory">Represents the record to be deleted</param>
        ''' <param name="criteria">Represents the criteria</param>
        ''' <param name="transaction">Database transaction to which the command should participate</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function Delete(ByVal h_qualificationhistory As h_QualificationHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            'Get the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            'Create the SQL Command
            Dim sqlCommand As New StringBuilder
            Dim rowsAffected As Integer
            'Primary key is treated as criteria when no criteria is passed
            sqlCommand.AppendFormat("delete from h_QualificationHistory")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommand.AppendFormat(" where QualificationHistoryId =  {0}", db.BuildParameterName("QualificationHistoryId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            'Primary key is treated as criteria when no criteria is passed
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("QualificationHistoryId"), DbType.Int32, h_qualificationhistory.QualificationHistoryId)
            End If
            Try
                If (transaction Is Nothing) Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return rowsAffected
        End Function

        ''' <summary>
        '''     Used to retrieve a single record(s) from the table h_QualificationHistory based on the given criteria
        ''' </summary>
        ''' <param name="criteria">Criteria to select record(s)</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_QualificationHistory)

            'Create the SQL Command
            Dim sqlQuery As String = "select * from h_QualificationHistory"
            If (Not String.IsNullOrEmpty(criteria)) Then
                sqlQuery += " where " + criteria
            End If

            'Get the DB Object
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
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
        '''     Used to retrieve a single record(s) from the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        Public Shared Function Retrieve() As List(Of h_QualificationHistory)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        ''' <summary>
        '''     Used to retrieve a single record(s) from the table h_QualificationHistory
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="criteria">Criteria to select record(s) </param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_QualificationHistory)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        '''     Used to retrieve a single record(s) from the table h_QualificationHistory based on the primary key
        ''' </summary>
        ''' <param name="qualificationhistoryid">primary key</param>
        ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function RetrieveByKey(ByVal qualificationhistoryid As Integer, ByVal connectionStringName As String) As h_QualificationHistory

            Dim h_qualificationhistoryList As List(Of h_QualificationHistory) = Retrieve(String.Format("QualificationHistoryId = {0}", qualificationhistoryid), connectionStringName)
            If h_qualificationhistoryList.Count = 0 Then
                Return Nothing
            End If
            Return h_qualificationhistoryList(0)

        End Function


        ''' <summary>
        '''     Used to retrieve a single record(s) from the table h_QualificationHistory based on the primary key
        '''     (Overloaded)
        ''' </summary>
        ''' <param name="qualificationhistoryid">primary key</param>
        Public Shared Function RetrieveByKey(ByVal qualificationhistoryid As Integer) As h_QualificationHistory
            Return RetrieveByKey(qualificationhistoryid, String.Empty)
        End Function


        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_QualificationHistory)

            Dim h_qualificationhistoryList As New List(Of h_QualificationHistory)
            Dim h_qualificationhistory As h_QualificationHistory
            While dataReader.Read
                h_qualificationhistory = New h_QualificationHistory
                If Not IsDBNull(dataReader("QualificationHistoryId")) Then
                    h_qualificationhistory.QualificationHistoryId = CInt(dataReader("QualificationHistoryId"))
                End If

                If Not IsDBNull(dataReader("EmployeeId")) Then
                    h_qualificationhistory.EmployeeId = CInt(dataReader("EmployeeId"))
                End If

                If Not IsDBNull(dataReader("QualificationId")) Then
                    h_qualificationhistory.QualificationId = CInt(dataReader("QualificationId"))
                End If

                If Not IsDBNull(dataReader("Institute")) Then
                    h_qualificationhistory.Institute = CStr(dataReader("Institute"))
                End If

                If Not IsDBNull(dataReader("Percentage")) Then
                    h_qualificationhistory.Percentage = CDec(dataReader("Percentage"))
                End If

                If Not IsDBNull(dataReader("Grade")) Then
                    h_qualificationhistory.Grade = CStr(dataReader("Grade"))
                End If

                If Not IsDBNull(dataReader("PassingYear")) Then
                    h_qualificationhistory.PassingYear = CInt(dataReader("PassingYear"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    h_qualificationhistory.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    h_qualificationhistory.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    h_qualificationhistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    h_qualificationhistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                h_qualificationhistoryList.Add(h_qualificationhistory)
            End While
            Return h_qualificationhistoryList

        End Function
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_QualificationHistory)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim h_qualificationhistoryList As New List(Of h_QualificationHistory)
            Dim h_qualificationhistory As h_QualificationHistory = New h_QualificationHistory()
            Dim objPropertyInfo As PropertyInfo() = h_qualificationhistory.GetType().GetProperties()

            Dim dr As DataRow
            For index As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(index)
                h_qualificationhistory = New h_QualificationHistory()

                For Each pinfo As PropertyInfo In objPropertyInfo
                    If dr(pinfo.Name) Is DBNull.Value Then
                        pinfo.SetValue(h_qualificationhistory, Nothing, Nothing)
                    Else
                        pinfo.SetValue(h_qualificationhistory, dr(pinfo.Name), Nothing)
                    End If
                Next
                h_qualificationhistoryList.Add(h_qualificationhistory)
            Next
            h_qualificationhistory = Nothing
            objPropertyInfo = Nothing
            Return h_qualificationhistoryList
        End Function
        Public Shared Function ToDataTable(ByVal h_qualificationhistoryList As List(Of h_QualificationHistory)) As DataTable
            If h_qualificationhistoryList.Count = 0 Then Return Nothing
            Dim objPropertyInfo As PropertyInfo() = h_qualificationhistoryList(0).GetType().GetProperties()

            Dim dt As New DataTable()
            For Each propInfo As PropertyInfo In objPropertyInfo
                If propInfo.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(propInfo.Name, Type.GetType(propInfo.PropertyType.ToString().Substring(propInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
                End If
            Next

            Dim dr As DataRow
            For i As Integer = 0 To h_qualificationhistoryList.Count - 1
                Dim h_qualificationhistory As h_QualificationHistory = h_qualificationhistoryList(i)
                dr = dt.NewRow()

                For Each pinfo As PropertyInfo In objPropertyInfo
                    If pinfo.GetValue(h_qualificationhistory, Nothing) Is Nothing Then
                        dr(pinfo.Name) = DBNull.Value
                    Else
                        dr(pinfo.Name) = pinfo.GetValue(h_qualificationhistory, Nothing)
                    End If
                Next

                dt.Rows.Add(dr)
            Next
            dr = Nothing
            objPropertyInfo = Nothing
            Return dt
        End Function

#End Region

    End Class

#End Region

End Namespace
