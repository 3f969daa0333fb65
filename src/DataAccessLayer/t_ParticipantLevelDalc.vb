Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer

    Public Class t_ParticipantLevelDalc

#Region "Public Methods"
        ''' <summary>
        ''' Adds new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel object to be added</param>
        ''' <remarks>It is a one step Insert Call</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel)
            Dim ParticipantLevelId As Integer = 0

            Insert(t_participantlevel, Nothing, String.Empty, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Adds new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel object to be added</param>
        ''' <param name="connectionStringName">connectionStringName</param>
        ''' <remarks>t_ParticipantLevel Add method signature with connectionStringName</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal connectionStringName As String)
            Dim ParticipantLevelId As Integer = 0

            Insert(t_participantlevel, Nothing, connectionStringName, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Inserts a new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel  to be Inserted</param>
        ''' <param name="ParticipantLevelId">Out parameter for  ParticipantLevel_Insert</param>
        ''' <remarks>Return identity value Insert Method</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByRef ParticipantLevelId As Integer)
            Insert(t_participantlevel, Nothing, String.Empty, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Adds new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel object to be added</param>
        ''' <param name="connectionStringName">connectionStringName</param>
        ''' <param name="ParticipantLevelId">Out parameter for  ParticipantLevel_Insert</param>
        ''' <remarks>Return identity value Insert Method with connectionStringName</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal connectionStringName As String, ByRef ParticipantLevelId As Integer)
            Insert(t_participantlevel, Nothing, connectionStringName, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Inserts a new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel  to be Inserted</param>
        ''' <param name="transaction">DBtransaction object</param>
        ''' <param name="ParticipantLevelId">Out parameter for  ParticipantLevel_Insert</param>
        ''' <remarks>Return identity value Insert Method with DBTransaction</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction, ByRef ParticipantLevelId As Integer)
            Insert(t_participantlevel, transaction, String.Empty, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Adds new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel object to be added</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <param name="connectionStringName">connectionStringName</param>
        ''' <remarks>t_ParticipantLevel Add method signature with DBTransaction and connectionStringName</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ParticipantLevelId As Integer = 0

            Insert(t_participantlevel, transaction, connectionStringName, ParticipantLevelId)


        End Sub

        ''' <summary>
        ''' Adds new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel object to be added</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <remarks>t_ParticipantLevel Add method signature with DBTransaction</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction)
            Dim ParticipantLevelId As Integer = 0

            Insert(t_participantlevel, transaction, String.Empty, ParticipantLevelId)

        End Sub

        ''' <summary>
        ''' Inserts a new t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel  to be Inserted</param>
        ''' <param name="transaction">DBtransaction object</param>
        ''' <param name="connectionStringName">connection string key</param>
        ''' <param name="ParticipantLevelId">Out parameter for  </param>
        ''' <remarks>Generated method for insert operations with DBtransaction, and connectionstring , This is a Return identity Insert method</remarks>

        Public Shared Sub Insert(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ParticipantLevelId As Integer)
            Dim dbHelper As Microsoft.Practices.EnterpriseLibrary.Data.Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCmd As DbCommand
            Dim sbSqlQuery As New StringBuilder()

            sbSqlQuery.Append("insert into t_ParticipantLevel(")
            sbSqlQuery.Append("[ParticipantLevel], [RestrictByDesignation], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sbSqlQuery.Append(") values( ")
            sbSqlQuery.AppendFormat("{0}", dbHelper.BuildParameterName("ParticipantLevel"))
            sbSqlQuery.AppendFormat(", {0}", dbHelper.BuildParameterName("RestrictByDesignation"))
            sbSqlQuery.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedBy"))
            sbSqlQuery.AppendFormat(", {0}", dbHelper.BuildParameterName("CreatedOn"))
            sbSqlQuery.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedBy"))
            sbSqlQuery.AppendFormat(", {0}", dbHelper.BuildParameterName("LastModifiedOn"))

            sbSqlQuery.Append(")")
            sbSqlQuery.Append(" select scope_identity()")

            sqlCmd = dbHelper.GetSqlStringCommand(sbSqlQuery.ToString())
            Dim tmpObject As Object
            If Not t_participantlevel.ParticipantLevel Is Nothing Then
                tmpObject = t_participantlevel.ParticipantLevel
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("ParticipantLevel"), DbType.[String], tmpObject)
            If t_participantlevel.RestrictByDesignation.HasValue Then
                tmpObject = t_participantlevel.RestrictByDesignation
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("RestrictByDesignation"), DbType.[Boolean], tmpObject)
            If t_participantlevel.CreatedBy.HasValue Then
                tmpObject = t_participantlevel.CreatedBy
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedBy"), DbType.[Int32], tmpObject)
            If t_participantlevel.CreatedOn.HasValue Then
                tmpObject = t_participantlevel.CreatedOn
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedOn"), DbType.[DateTime], tmpObject)
            If t_participantlevel.LastModifiedBy.HasValue Then
                tmpObject = t_participantlevel.LastModifiedBy
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.[Int32], tmpObject)
            If t_participantlevel.LastModifiedOn.HasValue Then
                tmpObject = t_participantlevel.LastModifiedOn
            Else
                tmpObject = System.DBNull.Value
            End If
            dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.[DateTime], tmpObject)


            Try
                If transaction Is Nothing Then
                    ParticipantLevelId = CInt(dbHelper.ExecuteScalar(sqlCmd))
                Else
                    ParticipantLevelId = CInt(dbHelper.ExecuteScalar(sqlCmd, transaction))
                End If

            Catch ex As Exception
                Throw ex
            Finally

                If transaction Is Nothing Then
                    If Not sqlCmd.Connection Is Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If

            End Try
        End Sub

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Update operations</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel) As Integer
            Return Update(t_participantlevel, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Update operations with DBTransaction</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction) As Integer
            Return Update(t_participantlevel, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <param name="connectionStringName">connectionStringName</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Update operations with DBTransaction</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(t_participantlevel, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="criteria">Criteria to filter the table to be updated</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Update operations with Criteria</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal criteria As String) As Integer
            Return Update(t_participantlevel, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="criteria">Criteria to filter the table to be updated</param>
        ''' <paramref name="connectionStringName">Connectionstring key to be used to select connstring</paramref>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Update operations with Criteria</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(t_participantlevel, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="criteria">Criteria to filter the table to be updated</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated overloaded public method for Update with DBTransaction, and criteria</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(t_participantlevel, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates an existing t_ParticipantLevel object in database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be updated in the database</param>
        ''' <param name="criteria">Criteria to filter the table to be updated</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <param name="connectionStringName">connection string key</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public method for update operations with DBTransaction, connectionstring and criteria</remarks>

        Public Shared Function Update(ByVal t_participantlevel As t_ParticipantLevel, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dbHelper As Microsoft.Practices.EnterpriseLibrary.Data.Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbSqlQuery As New StringBuilder()

            If Not t_participantlevel.ParticipantLevel Is Nothing Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("ParticipantLevel = {0}", dbHelper.BuildParameterName("ParticipantLevel"))
            End If
            If t_participantlevel.RestrictByDesignation.HasValue Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("RestrictByDesignation = {0}", dbHelper.BuildParameterName("RestrictByDesignation"))
            End If
            If t_participantlevel.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("CreatedBy = {0}", dbHelper.BuildParameterName("CreatedBy"))
            End If
            If t_participantlevel.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("CreatedOn = {0}", dbHelper.BuildParameterName("CreatedOn"))
            End If
            If t_participantlevel.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("LastModifiedBy = {0}", dbHelper.BuildParameterName("LastModifiedBy"))
            End If
            If t_participantlevel.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sbSqlQuery.ToString()) Then
                    sbSqlQuery.Append(", ")
                End If
                sbSqlQuery.AppendFormat("LastModifiedOn = {0}", dbHelper.BuildParameterName("LastModifiedOn"))
            End If

            If sbSqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sbSqlQuery.AppendFormat("  where  ParticipantLevelId = {0}", dbHelper.BuildParameterName("ParticipantLevelId"))
            Else
                sbSqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sbSqlQuery.Insert(0, "update t_ParticipantLevel set ")

            Dim sqlCmd As DbCommand = dbHelper.GetSqlStringCommand(sbSqlQuery.ToString())

            If Not t_participantlevel.ParticipantLevel Is Nothing Then
                dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("ParticipantLevel"), DbType.[String], t_participantlevel.ParticipantLevel)
            End If
            If t_participantlevel.RestrictByDesignation.HasValue Then
                dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("RestrictByDesignation"), DbType.[Boolean], t_participantlevel.RestrictByDesignation)
            End If
            If t_participantlevel.CreatedBy.HasValue Then
                If t_participantlevel.CreatedBy.Value = Integer.MinValue Then
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedBy"), DbType.[Int32], System.DBNull.Value)
                Else
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedBy"), DbType.[Int32], t_participantlevel.CreatedBy)
                End If
            End If
            If t_participantlevel.CreatedOn.HasValue Then
                If t_participantlevel.CreatedOn.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedOn"), DbType.[DateTime], System.DBNull.Value)
                Else
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("CreatedOn"), DbType.[DateTime], t_participantlevel.CreatedOn)
                End If
            End If
            If t_participantlevel.LastModifiedBy.HasValue Then
                If t_participantlevel.LastModifiedBy.Value = Integer.MinValue Then
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.[Int32], System.DBNull.Value)
                Else
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedBy"), DbType.[Int32], t_participantlevel.LastModifiedBy)
                End If
            End If
            If t_participantlevel.LastModifiedOn.HasValue Then
                If t_participantlevel.LastModifiedOn.Value = DateTime.MinValue Then
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.[DateTime], System.DBNull.Value)
                Else
                    dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("LastModifiedOn"), DbType.[DateTime], t_participantlevel.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("ParticipantLevelId"), DbType.[Int32], t_participantlevel.ParticipantLevelId)

            End If

            Try
                If transaction Is Nothing Then
                    Return dbHelper.ExecuteNonQuery(sqlCmd)
                Else
                    Return dbHelper.ExecuteNonQuery(sqlCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCmd.Connection Is Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be deleted</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Delete</remarks>

        Public Shared Function Delete(ByVal t_participantlevel As t_ParticipantLevel) As Integer
            Return Delete(t_participantlevel, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be deleted</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Delete with DBTransaction</remarks>

        Public Shared Function Delete(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction) As Integer
            Return Delete(t_participantlevel, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be deleted</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <param name="connectionStringName">connection string Name</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for delete operations with DBTransaction and connectionstring</remarks>

        Public Shared Function Delete(ByVal t_participantlevel As t_ParticipantLevel, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(t_participantlevel, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="criteria">Criteria to filter the table to be deleted</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Delete with Criteria</remarks>

        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="criteria">Criteria to filter the table to be deleted</param>
        ''' <param name="connectionStringName">connection string Name</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Delete with Criteria and ConnectionStringName</remarks>

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="criteria">Criteria to filter the table to be deleted</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated public overloaded method for Delete with criteria and DBTransaction</remarks>

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes an existing t_ParticipantLevel object in the database
        ''' </summary>
        ''' <param name="t_participantlevel">t_ParticipantLevel to be deleted</param>
        ''' <param name="criteria">Criteria to filter the table to be deleted</param>
        ''' <param name="transaction">DBTransaction object</param>
        ''' <param name="connectionStringName">connection string Name</param>
        ''' <returns>Number of affected rows</returns>
        ''' <remarks>Generated method for Delete with Criteria and DBtransaction and connectionstring</remarks>

        Public Shared Function Delete(ByVal t_participantlevel As t_ParticipantLevel, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim dbHelper As Microsoft.Practices.EnterpriseLibrary.Data.Database

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sbSqlQuery As New StringBuilder()

            sbSqlQuery.AppendFormat("delete from t_ParticipantLevel")

            If String.IsNullOrEmpty(criteria) Then
                sbSqlQuery.AppendFormat(" where ParticipantLevelId =  {0}", dbHelper.BuildParameterName("ParticipantLevelId"))
            Else
                sbSqlQuery.AppendFormat(" where {0}", criteria)
            End If

            Dim sqlCmd As DbCommand = dbHelper.GetSqlStringCommand(sbSqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
                dbHelper.AddInParameter(sqlCmd, dbHelper.BuildParameterName("ParticipantLevelId"), DbType.[Int32], t_participantlevel.ParticipantLevelId)
            End If
            Try
                If transaction Is Nothing Then
                    Return dbHelper.ExecuteNonQuery(sqlCmd)
                Else
                    Return dbHelper.ExecuteNonQuery(sqlCmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not sqlCmd.Connection Is Nothing AndAlso sqlCmd.Connection.State = ConnectionState.Open Then
                        sqlCmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves a list of t_ParticipantLevel objects from the the database
        ''' </summary>
        ''' <param name="criteria">Criteria to filter records of t_ParticipantLevel table</param>
        ''' <param name="connectionStringName">connection string Name</param>
        ''' <returns>List of t_ParticipantLevel objects</returns>
        ''' <remarks>Generated method to Retrieve a generic collection of objects of type t_ParticipantLevel</remarks>

        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of t_ParticipantLevel)

            Dim dbHelper As Microsoft.Practices.EnterpriseLibrary.Data.Database
            Dim dataReader As DbDataReader
            Dim sqlQuery As String

            sqlQuery = "select * from t_ParticipantLevel"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery &= " where " & criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                dbHelper = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                dbHelper = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing


            Try
                dataReader = DirectCast(dbHelper.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves a list of t_ParticipantLevel objects from the database
        ''' </summary>
        ''' <returns>List of t_ParticipantLevel object</returns>
        ''' <remarks>Generated type specific public overloaded method for Select all operations.</remarks>

        Public Shared Function Retrieve() As List(Of t_ParticipantLevel)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a list of t_ParticipantLevel objects from the database
        ''' </summary>
        ''' <param name="criteria">Criteria to filter records of t_ParticipantLevel table</param>
        ''' <returns>List of t_ParticipantLevel objects</returns>
        ''' <remarks>Generated type specific public overloaded method for Select operations.</remarks>

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of t_ParticipantLevel)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a single t_ParticipantLevel object from the database
        ''' </summary>
        ''' <param name="ParticipantLevelId">paramref name="ParticipantLevelId"</param>
        ''' <param name="connectionStringName">connection string Name</param>
        ''' <returns>t_ParticipantLevel object</returns>
        ''' <remarks>Generated public overloaded method for SelectByPK operations.</remarks>

        Public Shared Function RetrieveByKey(ByVal participantlevelid As Integer, ByVal connectionStringName As String) As t_ParticipantLevel
            Dim list As List(Of t_ParticipantLevel) = Retrieve(String.Format("ParticipantLevelId = {0}", _
                        participantlevelid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' Retrieves a single t_ParticipantLevel object from the database
        ''' </summary>
        ''' <param name="ParticipantLevelId">paramref name="ParticipantLevelId"</param>
        ''' <returns>t_ParticipantLevel object</returns>
        ''' <remarks>Generated public overloaded method for SelectByPK operations.</remarks>

        Public Shared Function RetrieveByKey(ByVal participantlevelid As Integer) As t_ParticipantLevel
            Return RetrieveByKey(participantlevelid, String.Empty)
        End Function
#End Region


#Region "Helper Methods"

        ''' <summary>
        ''' Builds a t_ParticipantLevel object from IDataReader
        ''' </summary>
        ''' <param name="dataReader">IDataReader object as input</param>
        ''' <returns>A t_ParticipantLevel object</returns>
        ''' <remarks>Generated private method</remarks>

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of t_ParticipantLevel)
            Dim list As List(Of t_ParticipantLevel)
            list = New List(Of t_ParticipantLevel)()
            While dataReader.Read()
                Dim participantLevelItem As New t_ParticipantLevel()
                If Not IsDBNull(dataReader("ParticipantLevelId")) Then
                    participantLevelItem.ParticipantLevelId = CInt(dataReader("ParticipantLevelId"))
                End If
                If Not IsDBNull(dataReader("ParticipantLevel")) Then
                    participantLevelItem.ParticipantLevel = CStr(dataReader("ParticipantLevel"))
                End If
                If Not IsDBNull(dataReader("RestrictByDesignation")) Then
                    participantLevelItem.RestrictByDesignation = CBool(dataReader("RestrictByDesignation"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    participantLevelItem.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    participantLevelItem.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    participantLevelItem.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    participantLevelItem.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                list.Add(participantLevelItem)
            End While
            Return list
        End Function

        ''' <summary>
        ''' Builds a generic collection of t_ParticipantLevel objects from DataTable
        ''' </summary>
        ''' <param name="dt">DataTable as input</param>
        ''' <returns>Generic collection of t_ParticipantLevel objects</returns>
        ''' <remarks>Generated helper method</remarks>

        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of t_ParticipantLevel)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim t_participantlevelList As List(Of t_ParticipantLevel) = New List(Of t_ParticipantLevel)
            Dim tmp As t_ParticipantLevel = New t_ParticipantLevel
            Dim properties() As System.Reflection.PropertyInfo = tmp.GetType.GetProperties
            Dim i As Integer = 0
            While i < dt.Rows.Count
                Dim dr As DataRow = dt.Rows(i)
                tmp = New t_ParticipantLevel
                For Each pr As System.Reflection.PropertyInfo In properties
                    If dr(pr.Name) Is DBNull.Value Then
                        pr.SetValue(tmp, Nothing, Nothing)
                    Else
                        pr.SetValue(tmp, dr(pr.Name), Nothing)
                    End If
                Next
                t_participantlevelList.Add(tmp)
                i += 1
            End While
            tmp = Nothing
            properties = Nothing
            Return t_participantlevelList
        End Function

        ''' <summary>
        ''' Builds a DataTable object from a generic collection of t_ParticipantLevel objects
        ''' </summary>
        ''' <param name="t_participantlevelList">Generic list of t_ParticipantLevel objects</param>
        ''' <returns>DataTable object</returns>
        ''' <remarks>Generated helper method</remarks>

        Public Shared Function ToDataTable(ByVal t_participantlevelList As List(Of t_ParticipantLevel)) As DataTable
            If t_participantlevelList.Count = 0 Then Return Nothing
            Dim properties() As System.Reflection.PropertyInfo = t_participantlevelList(0).GetType.GetProperties
            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow
            Dim i As Integer = 0

            While i < properties.Length
                Dim pr As System.Reflection.PropertyInfo = properties(i)
                If pr.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pr.Name, Type.GetType(pr.PropertyType.ToString.Substring(pr.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pr.Name, pr.PropertyType))
                End If
                i += 1
            End While

            i = 0

            While i < t_participantlevelList.Count
                Dim participantLevelItem As t_ParticipantLevel = t_participantlevelList(i)
                dr = dt.NewRow
                Dim j As Integer = 0
                While j < properties.Length
                    Dim pr As System.Reflection.PropertyInfo = properties(j)
                    If pr.GetValue(participantLevelItem, Nothing) Is Nothing Then
                        dr(pr.Name) = DBNull.Value
                    Else
                        dr(pr.Name) = pr.GetValue(participantLevelItem, Nothing)
                    End If
                    j += 1
                End While
                dt.Rows.Add(dr)
                i += 1
            End While
            dr = Nothing
            properties = Nothing
            Return dt
        End Function
#End Region

    End Class

End Namespace
