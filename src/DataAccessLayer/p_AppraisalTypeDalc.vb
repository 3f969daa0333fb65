#Region "Namespace Reference"

Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Imports System.Reflection
#End Region


Namespace DataAccessLayer

    ''' <summary>
    ''' This class is for performing Database manipulation operations such as Insert, Update, Delete, Retrieve etc.
    ''' </summary>
    Public Class p_AppraisalTypeDalc

        #Region "Insert Method"
        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType)
            Dim AppraisalTypeId As Integer = 0
            Insert(p_appraisaltype, Nothing, String.Empty, AppraisalTypeId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal connectionStringName As String)
            Dim AppraisalTypeId As Integer = 0
            Insert(p_appraisaltype, Nothing, connectionStringName, AppraisalTypeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByRef AppraisalTypeId As Integer)
            Insert(p_appraisaltype, Nothing, String.Empty, AppraisalTypeId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal connectionStringName As String, ByRef AppraisalTypeId As Integer)
            Insert(p_appraisaltype, Nothing, connectionStringName, AppraisalTypeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="transaction">Transaction to be used</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction, ByRef AppraisalTypeId As Integer)
            Insert(p_appraisaltype, transaction, String.Empty, AppraisalTypeId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="transaction">Transaction to be used</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim AppraisalTypeId As Integer = 0
            Insert(p_appraisaltype, transaction, connectionStringName, AppraisalTypeId)
        End Sub


        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="transaction">Transaction to be used</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction)
            Dim AppraisalTypeId As Integer = 0
            Insert(p_appraisaltype, transaction, String.Empty, AppraisalTypeId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to insert into the table</param>
        ''' <param name="transaction">Transaction to be used</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Sub Insert(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AppraisalTypeId As Integer)

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim paramValue As Object

            '-- Start building the query.
            Dim sqlQuery As StringBuilder = New StringBuilder
            sqlQuery.Append("insert into p_AppraisalType(")
            sqlQuery.Append("[Code], [Name], [SeqNo], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Visible]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("Code"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Name"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Visible"))

            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

            If Not p_appraisaltype.Code Is Nothing Then
                paramValue = p_appraisaltype.Code
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, paramValue)

            If Not p_appraisaltype.Name Is Nothing Then
                paramValue = p_appraisaltype.Name
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, paramValue)

            If p_appraisaltype.SeqNo IsNot Nothing Then
                paramValue = p_appraisaltype.SeqNo
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, paramValue)

            If Not p_appraisaltype.Remarks Is Nothing Then
                paramValue = p_appraisaltype.Remarks
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

            If p_appraisaltype.Status IsNot Nothing Then
                paramValue = p_appraisaltype.Status
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, paramValue)

            If p_appraisaltype.CreatedBy IsNot Nothing Then
                paramValue = p_appraisaltype.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If p_appraisaltype.CreatedOn IsNot Nothing AndAlso p_appraisaltype.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = p_appraisaltype.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If p_appraisaltype.LastModifiedBy IsNot Nothing Then
                paramValue = p_appraisaltype.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If p_appraisaltype.LastModifiedOn IsNot Nothing AndAlso p_appraisaltype.LastModifiedOn.Value <> DateTime.MinValue Then
                paramValue = p_appraisaltype.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            If p_appraisaltype.Visible IsNot Nothing Then
                paramValue = p_appraisaltype.Visible
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Visible"), DbType.Boolean, paramValue)


            'runs the sql query or stored procedure
            Try
                If transaction Is Nothing Then
                    AppraisalTypeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    AppraisalTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                'This closes the connection when the command object goes out of scope
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
        #End Region

        #Region "Update Method"
        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to update to the table</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType) As Integer
            Return Update(p_appraisaltype, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to Update to the table</param>
        ''' <param name="transaction">Transaction to be used</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction) As Integer
            Return Update(p_appraisaltype, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to Update to the table</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(p_appraisaltype, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to update to the table.</param>
        ''' <param name="criteria">Condition for update.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal criteria As String) As Integer
            Return Update(p_appraisaltype, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to update to the table.</param>
        ''' <param name="criteria">Condition for update.</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_appraisaltype, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to Update to the table.</param>
        ''' <param name="criteria">Condition for update.</param>
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_appraisaltype, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a record in the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object to update to the table.</param>
        ''' <param name="criteria">Condition for update.</param>
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_appraisaltype As p_AppraisalType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            '-- Start building the query.
            Dim sqlQuery As StringBuilder = New StringBuilder
            If p_appraisaltype.Code IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
            End If

            If p_appraisaltype.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If p_appraisaltype.SeqNo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
            End If

            If p_appraisaltype.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If p_appraisaltype.Status IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If

            If p_appraisaltype.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If p_appraisaltype.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If p_appraisaltype.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If p_appraisaltype.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If p_appraisaltype.Visible IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Visible = {0}", db.BuildParameterName("Visible"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  AppraisalTypeId = {0}", db.BuildParameterName("AppraisalTypeId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update p_AppraisalType set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

            If p_appraisaltype.Code IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Code"), DbType.String, p_appraisaltype.Code)
            End If

            If p_appraisaltype.Name IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_appraisaltype.Name)
            End If

            If p_appraisaltype.SeqNo IsNot Nothing Then
                If p_appraisaltype.SeqNo.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_appraisaltype.SeqNo)
                End If
            End If

            If p_appraisaltype.Remarks IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_appraisaltype.Remarks)
            End If

            If p_appraisaltype.Status IsNot Nothing Then
                If p_appraisaltype.Status.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_appraisaltype.Status)
                End If
            End If

            If p_appraisaltype.CreatedBy IsNot Nothing Then
                If p_appraisaltype.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_appraisaltype.CreatedBy)
                End If
            End If

            If p_appraisaltype.CreatedOn IsNot Nothing Then
                If p_appraisaltype.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_appraisaltype.CreatedOn)
                End If
            End If

            If p_appraisaltype.LastModifiedBy IsNot Nothing Then
                If p_appraisaltype.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_appraisaltype.LastModifiedBy)
                End If
            End If

            If p_appraisaltype.LastModifiedOn IsNot Nothing Then
                If p_appraisaltype.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_appraisaltype.LastModifiedOn)
                End If
            End If

            If p_appraisaltype.Visible IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Visible"), DbType.Boolean, p_appraisaltype.Visible)
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, p_appraisaltype.AppraisalTypeId)
            End If

            Dim rowsAffected As Integer
            'runs the sql query or stored procedure
            Try
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                'This closes the connection when the command object goes out of scope
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
        #End Region

        #Region "Delete Method"
        ''' <summary>
        ''' Deletes a record from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object requiring Delete operation.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal p_appraisaltype As p_AppraisalType) As Integer
            Return Delete(p_appraisaltype, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object requiring Delete operation.</param>
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction) As Integer
            Return Delete(p_appraisaltype, Nothing, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="p_appraisaltype">p_AppraisalType object requiring Delete operation.</param>
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal p_appraisaltype As p_AppraisalType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(p_appraisaltype, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records(s) from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="criteria">Condition for deletion</param> 
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes records(s) from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="criteria">Condition for deletion</param> 
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes records(s) from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="criteria">Condition for deletion</param> 
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes record(s) from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="criteria">Condition for deletion</param>
        ''' <param name="transaction">Transaction to be used.</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal p_appraisaltype As p_AppraisalType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand

            '-- Start building the query.
            Dim sqlQuery As StringBuilder = New StringBuilder
            sqlQuery.AppendFormat("delete from p_AppraisalType")

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where AppraisalTypeId =  {0}", db.BuildParameterName("AppraisalTypeId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString)

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AppraisalTypeId"), DbType.Int32, p_appraisaltype.AppraisalTypeId)
            End If

            Dim rowsAffected As Integer
            Try 'runs the sql query or stored procedure
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                'This closes the connection when the command object goes out of scope
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing Then
                        If dbCommand.Connection.State = ConnectionState.Open Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return rowsAffected
        End Function
        #End Region

        #Region "Retrieve Methods"
        ''' <summary>
        ''' Retrieves all records from the p_AppraisalType table.
        ''' </summary> 
        ''' <param name="criteria">Condition for retrieval</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of p_AppraisalType)

            Dim sqlQuery As String = "select * from p_AppraisalType"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = sqlQuery + " where " + criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                'This closes the connection when the dataReader goes out of scope
                If dataReader IsNot Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function


        ''' <summary>
        ''' Retrieves all records from the p_AppraisalType table.
        ''' </summary>  
        ''' <remarks></remarks>
        Public Shared Function Retrieve() As List(Of p_AppraisalType)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves all records from the p_AppraisalType table.
        ''' </summary> 
        ''' <param name="criteria">Condition for retrieval</param>
        ''' <remarks></remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of p_AppraisalType)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Retrieves a record into the p_AppraisalType object model from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="appraisaltypeid">Primary key</param>
        ''' <param name="connectionStringName">Name of connection string to be used.</param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal appraisaltypeid As Integer, ByVal connectionStringName As String) As p_AppraisalType
            Dim p_appraisaltypeList As List(Of p_AppraisalType) = Retrieve(String.Format("AppraisalTypeId = {0}", appraisaltypeid), connectionStringName)

            If p_appraisaltypeList.Count() = 0 Then
                Return Nothing
            End If

            Return p_appraisaltypeList(0)
        End Function


        ''' <summary>
        ''' Retrieves a record into the p_AppraisalType object model from the p_AppraisalType table.
        ''' </summary>
        ''' <param name="appraisaltypeid">Primary key</param>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal appraisaltypeid As Integer) As p_AppraisalType
            Return RetrieveByKey(appraisaltypeid, String.Empty)
        End Function

        #End Region


        ''' <summary>
        ''' Create a List of p_AppraisalType objects from a data reader.
        ''' </summary>
        ''' <param name="dataReader">Source data reader</param>
        ''' <returns>List of p_AppraisalType object</returns>
        ''' <remarks></remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_AppraisalType)
            Dim p_appraisaltypeList As List(Of p_AppraisalType) = New List(Of p_AppraisalType)
            While (dataReader.Read)
                Dim p_appraisaltype As p_AppraisalType = New p_AppraisalType
                If Not IsDBNull(dataReader("AppraisalTypeId")) Then
                    p_appraisaltype.AppraisalTypeId = CInt(dataReader("AppraisalTypeId"))
                End If

                If Not IsDBNull(dataReader("Code")) Then
                    p_appraisaltype.Code = CStr(dataReader("Code"))
                End If

                If Not IsDBNull(dataReader("Name")) Then
                    p_appraisaltype.Name = CStr(dataReader("Name"))
                End If

                If Not IsDBNull(dataReader("SeqNo")) Then
                    p_appraisaltype.SeqNo = CInt(dataReader("SeqNo"))
                End If

                If Not IsDBNull(dataReader("Remarks")) Then
                    p_appraisaltype.Remarks = CStr(dataReader("Remarks"))
                End If

                If Not IsDBNull(dataReader("Status")) Then
                    p_appraisaltype.Status = CInt(dataReader("Status"))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_appraisaltype.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_appraisaltype.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_appraisaltype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_appraisaltype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                If Not IsDBNull(dataReader("Visible")) Then
                    p_appraisaltype.Visible = CBool(dataReader("Visible"))
                End If

                p_appraisaltypeList.Add(p_appraisaltype)
            End While
            Return p_appraisaltypeList
        End Function

        ''' <summary>
        ''' Create a List of p_AppraisalType object from a table.
        ''' </summary>
        ''' <param name="dt">DataTable Containing records</param>
        ''' <returns>List of p_AppraisalType objects</returns>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_AppraisalType)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim p_appraisaltypeList As List(Of p_AppraisalType) = New List(Of p_AppraisalType)
            Dim obj As p_AppraisalType = New p_AppraisalType()
            Dim properties() As PropertyInfo = obj.[GetType]().GetProperties()
            Dim dr As DataRow

            For rowIndex As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowIndex)
                obj = New p_AppraisalType()

                For Each p As PropertyInfo In properties
                    If dr(p.Name) Is DBNull.Value Then
                        p.SetValue(obj, Nothing, Nothing)
                    Else
                        p.SetValue(obj, dr(p.Name), Nothing)
                    End If
                Next
                p_appraisaltypeList.Add(obj)
            Next
            obj = Nothing
            properties = Nothing
            Return p_appraisaltypeList
        End Function

        ''' <summary>
        ''' Create a datatable from a list of p_AppraisalType objects.
        ''' </summary>
        ''' <param name="p_appraisaltypeList">List of p_AppraisalType objects</param>
        ''' <returns>Datatable created from the List</returns>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal p_appraisaltypeList As List(Of p_AppraisalType)) As DataTable
            If p_appraisaltypeList.Count = 0 Then Return Nothing
            Dim properties() As PropertyInfo = p_appraisaltypeList(0).[GetType]().GetProperties()
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow
            Dim i As Integer = 0
            Do While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                ' Nullable properties need special treatment
                If [property].PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    ' Not nullable properties
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            Loop
            i = 0
            Do While i < p_appraisaltypeList.Count
                Dim item As p_AppraisalType = p_appraisaltypeList(i)
                dr = dt.NewRow()
                For Each [property] As PropertyInfo In properties
                    If [property].GetValue(item, Nothing) Is Nothing Then
                        dr([property].Name) = DBNull.Value
                    Else
                        dr([property].Name) = [property].GetValue(item, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
                i += 1
            Loop
            dr = Nothing
            properties = Nothing
            Return dt
        End Function

        #Region "Generated Hybrid Methods"

        #End Region
    End Class
End Namespace
