#Region " Namespace Imports "

Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
    Public Class t_CourseTypeDalc

#Region "Insert Methods"

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType)
            Insert(t_coursetype, Nothing, String.Empty, 0)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal connectionStringName As String)
            Insert(t_coursetype, Nothing, connectionStringName, 0)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database and gets the
        ''' primary key of t_coursetype.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="CourseTypeId">Primary key</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByRef CourseTypeId As Integer)
            Insert(t_coursetype, Nothing, String.Empty, CourseTypeId)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database and gets the
        ''' primary key of t_coursetype.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        ''' <span class="code-SummaryComment"><param name="CourseTypeId">Primary key</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal connectionStringName As String, ByRef CourseTypeId As Integer)
            Insert(t_coursetype, Nothing, connectionStringName, CourseTypeId)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database and gets the
        ''' primary key of t_coursetype.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use</param></span>
        ''' <span class="code-SummaryComment"><param name="CourseTypeId">Primary key</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction, ByRef CourseTypeId As Integer)
            Insert(t_coursetype, transaction, String.Empty, CourseTypeId)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(t_coursetype, transaction, connectionStringName, 0)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction)
            Insert(t_coursetype, transaction, String.Empty, 0)
        End Sub

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Inserts a t_CourseType object into the database and gets the
        ''' primary key of t_coursetype.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        ''' <span class="code-SummaryComment"><param name="CourseTypeId">Primary key</param></span>
        Public Shared Sub Insert(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CourseTypeId As Integer)
            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim paramValue As Object
            Dim sqlCommand As String

            Dim sqlCommandBuilder As New StringBuilder
            sqlCommandBuilder.Append("insert into t_CourseType(")
            sqlCommandBuilder.Append("[Name], [ShortName], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommandBuilder.Append(") values( ")
            sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("Name"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("ShortName"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommandBuilder.Append(")")

            sqlCommandBuilder.Append(" select scope_identity()")

            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)


            If (t_coursetype.Name IsNot Nothing) Then
                paramValue = t_coursetype.Name
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.[String], paramValue)

            If (t_coursetype.ShortName IsNot Nothing) Then
                paramValue = t_coursetype.ShortName
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ShortName"), DbType.[String], paramValue)

            If (t_coursetype.CreatedBy.HasValue) Then
                paramValue = t_coursetype.CreatedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            If (t_coursetype.CreatedOn.HasValue AndAlso t_coursetype.CreatedOn.Value <> DateTime.MinValue) Then
                paramValue = t_coursetype.CreatedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

            If (t_coursetype.LastModifiedBy.HasValue) Then
                paramValue = t_coursetype.LastModifiedBy
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

            If (t_coursetype.LastModifiedOn.HasValue AndAlso t_coursetype.LastModifiedOn.Value <> DateTime.MinValue) Then
                paramValue = t_coursetype.LastModifiedOn
            Else
                paramValue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

            Try
                If (transaction Is Nothing) Then
                    CourseTypeId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    CourseTypeId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Close the connection if we are not using the t_CourseType Methods that
                ' were passed a transaction.
                If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region "Update Methods"

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Update(t_coursetype, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Updates a record in the t_CourseType table. Returns the number of rows affected.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Update(ByVal t_coursetype As t_CourseType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim rowsAffected As Integer

            Dim sqlCommandBuilder As New StringBuilder
            If (t_coursetype.Name IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If
            If (t_coursetype.ShortName IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("ShortName = {0}", db.BuildParameterName("ShortName"))
            End If
            If (t_coursetype.CreatedBy IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")

                End If
                sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

            End If
            If (t_coursetype.CreatedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")

                End If
                sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

            End If
            If (t_coursetype.LastModifiedBy IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")

                End If
                sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

            End If
            If (t_coursetype.LastModifiedOn.HasValue) Then
                If (Not String.IsNullOrEmpty(sqlCommandBuilder.ToString())) Then
                    sqlCommandBuilder.Append(", ")

                End If
                sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

            End If

            If sqlCommandBuilder.Length = 0 Then
                Return 0
            End If

            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommandBuilder.AppendFormat("  where  CourseTypeId = {0}", db.BuildParameterName("CourseTypeId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If
            sqlCommandBuilder.Insert(0, "update t_CourseType set ")

            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)


            If (t_coursetype.Name IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.[String], t_coursetype.Name)
            End If

            If (t_coursetype.ShortName IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ShortName"), DbType.[String], t_coursetype.ShortName)
            End If

            If (t_coursetype.CreatedBy IsNot Nothing) Then

                If (t_coursetype.CreatedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_coursetype.CreatedBy)
                End If

            End If

            If (t_coursetype.CreatedOn IsNot Nothing) Then

                If (t_coursetype.CreatedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_coursetype.CreatedOn)
                End If

            End If

            If (t_coursetype.LastModifiedBy IsNot Nothing) Then

                If (t_coursetype.LastModifiedBy.Value = Int32.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_coursetype.LastModifiedBy)
                End If

            End If

            If (t_coursetype.LastModifiedOn IsNot Nothing) Then

                If (t_coursetype.LastModifiedOn.Value = DateTime.MinValue) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_coursetype.LastModifiedOn)
                End If

            End If
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CourseTypeId"), DbType.Int32, t_coursetype.CourseTypeId)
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
                ' Close the connection if we are not using the t_CourseType Methods that
                ' were passed a transaction.
                If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return rowsAffected
        End Function

#End Region

#Region "Delete Methods"

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes a record from the t_CourseType table by its primary key.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        Public Shared Function Delete(ByVal t_coursetype As t_CourseType) As Integer
            Dim rowsAffected As Integer = Delete(t_coursetype, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes a record from the t_CourseType table by its primary key.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        Public Shared Function Delete(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(t_coursetype, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes a record from the t_CourseType table by its primary key.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Delete(ByVal t_coursetype As t_CourseType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(t_coursetype, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes records from the t_CourseType table by the specified criteria.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes records from the t_CourseType table by the specified criteria.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes records from the t_CourseType table by the specified criteria.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Deletes records from the t_CourseType table by the primary key or by the specified criteria.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetype">Original t_CourseType object</param></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate (similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="transaction">The transaction to use.</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Delete(ByVal t_coursetype As t_CourseType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim rowsAffected As Integer

            Dim sqlCommandBuilder As New StringBuilder

            sqlCommandBuilder.AppendFormat("delete from t_CourseType")
            If (String.IsNullOrEmpty(criteria)) Then
                sqlCommandBuilder.AppendFormat(" where CourseTypeId =  {0}", db.BuildParameterName("CourseTypeId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = sqlCommandBuilder.ToString()
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CourseTypeId"), DbType.Int32, t_coursetype.CourseTypeId)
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
                ' Close the connection if we are not using the t_CourseType Methods that
                ' were passed a transaction.
                If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
            Return rowsAffected
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Retrieves a list of t_CourseType objects by the specified criteria. The criteria is a predicate 
        ''' (similar to the WHERE clause in T-SQL).
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate</span>
        ''' <span class="code-SummaryComment">(similar to the WHERE clause in T-SQL).</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_CourseType)
            Dim sqlCommand As String = "select * from t_CourseType"

            If (Not String.IsNullOrEmpty(criteria)) Then

                sqlCommand &= " where " & criteria

            End If

            Dim db As Database = Nothing

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try

                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)

            Catch ex As Exception

                Throw ex
            Finally
                If (Not dataReader Is Nothing AndAlso Not dataReader.IsClosed) Then

                    dataReader.Close()

                End If
            End Try
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Retrieves a list of all t_CourseType objects.
        ''' <span class="code-SummaryComment"></summary></span>
        Public Shared Function Retrieve() As List(Of t_CourseType)
            Dim t_coursetypeList As List(Of t_CourseType) = Retrieve(String.Empty, String.Empty)
            Return t_coursetypeList
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Retrieves a list of t_CourseType objects by the specified criteria.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="criteria">The criteria expression is a predicate </span>
        ''' <span class="code-SummaryComment">(similar to the WHERE clause in T-SQL).</param></span>
        Public Shared Function Retrieve(criteria As String) As List(Of t_CourseType)
            Dim t_coursetypeList As List(Of t_CourseType) = Retrieve(criteria, String.Empty)
            Return t_coursetypeList
        End Function


        ''' <span class="code-SummaryComment"><summary></span>
        ''' Retrieves a t_CourseType object by its primary key, Returns null if t_CourseType not found.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="coursetypeid">Primary key.</param></span>
        ''' <span class="code-SummaryComment"><param name="connectionStringName">The connection string name.</param></span>
        Public Shared Function RetrieveByKey(ByVal coursetypeid As Integer, ByVal connectionStringName As String) As t_CourseType
            Dim t_coursetypeList As List(Of t_CourseType) = Retrieve(String.Format("CourseTypeId = {0}", coursetypeid), connectionStringName)

            If (t_coursetypeList.Count = 0) Then
                Return Nothing
            Else
                Return t_coursetypeList(0)
            End If
        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Retrieves a t_CourseType object by its primary key, Returns null if t_CourseType not found.
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="coursetypeid">Primary key.</param></span>
        Public Shared Function RetrieveByKey(ByVal coursetypeid As Integer) As t_CourseType
            Dim t_coursetype As t_CourseType = RetrieveByKey(coursetypeid, String.Empty)
            Return t_coursetype
        End Function

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_CourseType)
            Dim t_coursetypeList As New List(Of t_CourseType)
            Dim t_coursetype As t_CourseType

            Do While dataReader.Read()

                t_coursetype = New t_CourseType()

                If Not IsDBNull((dataReader("CourseTypeId"))) Then
                    t_coursetype.CourseTypeId = CInt(dataReader("CourseTypeId"))
                End If
                If Not IsDBNull((dataReader("Name"))) Then
                    t_coursetype.Name = CStr(dataReader("Name"))
                End If
                If Not IsDBNull((dataReader("ShortName"))) Then
                    t_coursetype.ShortName = CStr(dataReader("ShortName"))
                End If
                If Not IsDBNull((dataReader("CreatedBy"))) Then
                    t_coursetype.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull((dataReader("CreatedOn"))) Then
                    t_coursetype.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull((dataReader("LastModifiedBy"))) Then
                    t_coursetype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull((dataReader("LastModifiedOn"))) Then
                    t_coursetype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                t_coursetypeList.Add(t_coursetype)

            Loop

            Return t_coursetypeList

        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Fill t_CourseType List object from t_CourseType DataTable
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="dt">t_CourseType DataTable</param></span>
        ''' <returns>t_CourseType List Object</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_CourseType)

            Dim dr As DataRow
            Dim i As Integer
            Dim propertyInfoArray() As PropertyInfo
            Dim pi As Reflection.PropertyInfo
            Dim t_coursetype As t_CourseType

            Dim t_coursetypeList As List(Of t_CourseType)

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            t_coursetypeList = New List(Of t_CourseType)
            t_coursetype = New t_CourseType()
            propertyInfoArray = t_coursetype.GetType().GetProperties()


            For i = 0 To dt.Rows.Count - 1

                dr = dt.Rows(i)
                t_coursetype = New t_CourseType()

                For Each pi In propertyInfoArray

                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(t_coursetype, Nothing, Nothing)
                    Else
                        pi.SetValue(t_coursetype, dr(pi.Name), Nothing)
                    End If

                Next

                t_coursetypeList.Add(t_coursetype)

            Next

            t_coursetype = Nothing
            propertyInfoArray = Nothing

            Return t_coursetypeList

        End Function

        ''' <span class="code-SummaryComment"><summary></span>
        ''' Fill  DataTable from t_CourseType List object
        ''' <span class="code-SummaryComment"></summary></span>
        ''' <span class="code-SummaryComment"><param name="t_coursetypeList">t_CourseType List </param></span>
        ''' <returns> DataTable</returns>
        Public Shared Function ToDataTable(ByVal t_coursetypeList As List(Of t_CourseType)) As DataTable

            Dim dr As DataRow
            Dim dt As DataTable
            Dim i As Integer = 0
            Dim propertyInfoArray() As PropertyInfo
            Dim pi As PropertyInfo

            If t_coursetypeList.Count = 0 Then
                Return Nothing
            End If

            propertyInfoArray = t_coursetypeList(0).GetType().GetProperties()
            dt = New DataTable()

            For i = 0 To propertyInfoArray.Length - 1

                pi = CType(propertyInfoArray(i), PropertyInfo)

                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If

            Next

            For i = 0 To t_coursetypeList.Count - 1

                Dim t_coursetype As t_CourseType = t_coursetypeList(i)
                dr = dt.NewRow()

                For count As Integer = 0 To propertyInfoArray.Length - 1

                    pi = CType(propertyInfoArray(count), PropertyInfo)

                    If pi.GetValue(t_coursetype, Nothing) Is Nothing Then
                        dr(pi.Name) = DBNull.Value
                    Else
                        dr(pi.Name) = pi.GetValue(t_coursetype, Nothing)
                    End If

                Next

                dt.Rows.Add(dr)

            Next

            dr = Nothing
            propertyInfoArray = Nothing

            Return dt

        End Function

#End Region

    End Class
End Namespace
