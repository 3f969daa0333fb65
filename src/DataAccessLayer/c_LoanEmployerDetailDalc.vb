#Region "Namespace"
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer

    Public Class c_LoanEmployerDetailDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail)
            Dim LoanEmployerDetailId As Integer = 0
            Insert(c_loanemployerdetail, Nothing, String.Empty, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal connectionStringName As String)
            Dim LoanEmployerDetailId As Integer = 0
            Insert(c_loanemployerdetail, Nothing, connectionStringName, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database and assigns the primary key to the primary key property of the inserted object.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByRef LoanEmployerDetailId As Integer)
            Insert(c_loanemployerdetail, Nothing, String.Empty, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database and assigns the primary key to the primary key property of the inserted object.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal connectionStringName As String, ByRef LoanEmployerDetailId As Integer)
            Insert(c_loanemployerdetail, Nothing, connectionStringName, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database within an user-defined transaction
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="transaction">Transaction under which this object is inserted</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction, ByRef LoanEmployerDetailId As Integer)
            Insert(c_loanemployerdetail, transaction, String.Empty, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database within an user-defined transaction
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="transaction">Transaction under which this object is inserted</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim LoanEmployerDetailId As Integer = 0
            Insert(c_loanemployerdetail, transaction, connectionStringName, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database within an user-defined transaction
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="transaction">Transaction under which this object is inserted</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction)
            Dim LoanEmployerDetailId As Integer = 0
            Insert(c_loanemployerdetail, transaction, String.Empty, LoanEmployerDetailId)
        End Sub

        ''' <summary>
        ''' Inserts a c_LoanEmployerDetail object into the database within an user-defined transaction and assigns the primary key to the primary key property of the inserted object.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be inserted</param>
        ''' <param name="transaction">Transaction under which this object is inserted</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        Public Shared Sub Insert(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef LoanEmployerDetailId As Integer)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into c_LoanEmployerDetail(")
            sqlCommand.Append("[AccountId], [EmployerName], [EmployerContactPerson], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")

            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EmployerName"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EmployerContactPerson"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            Dim dbParam As Object
            If c_loanemployerdetail.AccountId.HasValue Then
                dbParam = c_loanemployerdetail.AccountId
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, dbParam)
            If Not c_loanemployerdetail.EmployerName Is Nothing Then
                dbParam = c_loanemployerdetail.EmployerName
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployerName"), DbType.String, dbParam)
            If Not c_loanemployerdetail.EmployerContactPerson Is Nothing Then
                dbParam = c_loanemployerdetail.EmployerContactPerson
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EmployerContactPerson"), DbType.String, dbParam)
            If c_loanemployerdetail.AddressId.HasValue Then
                dbParam = c_loanemployerdetail.AddressId
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, dbParam)
            If c_loanemployerdetail.CreatedBy.HasValue Then
                dbParam = c_loanemployerdetail.CreatedBy
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParam)
            If c_loanemployerdetail.CreatedOn.HasValue AndAlso c_loanemployerdetail.CreatedOn.Value <> DateTime.MinValue Then
                dbParam = c_loanemployerdetail.CreatedOn
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam)
            If c_loanemployerdetail.LastModifiedBy.HasValue Then
                dbParam = c_loanemployerdetail.LastModifiedBy
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam)
            If c_loanemployerdetail.LastModifiedOn.HasValue AndAlso c_loanemployerdetail.LastModifiedOn.Value <> DateTime.MinValue Then
                dbParam = c_loanemployerdetail.LastModifiedOn
            Else
                dbParam = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam)

            Try
                If transaction Is Nothing Then
                    LoanEmployerDetailId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    LoanEmployerDetailId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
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

#Region "Update Methods"

        ''' <summary>
        ''' Updates a c_LoanEmployerDetail object in the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">The c_LoanEmployerDetail object to be updated.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail) As Integer
            Update = Update(c_loanemployerdetail, Nothing, Nothing, String.Empty)
        End Function
        ''' <summary>
        ''' Updates a c_LoanEmployerDetail object in the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">The c_LoanEmployerDetail object to be updated.</param>
        ''' <param name="transaction">Transaction under which this object is updated</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction) As Integer
            Update = Update(c_loanemployerdetail, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a c_LoanEmployerDetail object in the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">The c_LoanEmployerDetail object to be updated.</param>
        ''' <param name="transaction">Transaction under which this object is updated</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Update = Update(c_loanemployerdetail, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates  a c_LoanEmployerDetails object in the database, based on a given criteria.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail object to be updated</param>
        ''' <param name="criteria">Criteria specifying which c_LoanEmployerDetails object to update</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal criteria As String) As Integer
            Update = Update(c_loanemployerdetail, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Updates  a c_LoanEmployerDetails object in the database, based on a given criteria.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail object to be updated</param>
        ''' <param name="criteria">Criteria specifying which c_LoanEmployerDetails object to update</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Update = Update(c_loanemployerdetail, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Updates  a c_LoanEmployerDetails object in the database, based on a given criteria.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail object to be updated</param>
        ''' <param name="criteria">Criteria specifying which c_LoanEmployerDetails object to update</param>
        ''' <param name="transaction">Transaction under which this object is updated</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Update = Update(c_loanemployerdetail, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates  a c_LoanEmployerDetails object in the database, based on a given criteria.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail object to be updated</param>
        ''' <param name="criteria">Criteria specifying which c_LoanEmployerDetails object to update</param>
        ''' <param name="transaction">Transaction under which this object is updated</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Update(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            If c_loanemployerdetail.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If
            If c_loanemployerdetail.EmployerName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EmployerName = {0}", db.BuildParameterName("EmployerName"))
            End If
            If c_loanemployerdetail.EmployerContactPerson IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EmployerContactPerson = {0}", db.BuildParameterName("EmployerContactPerson"))
            End If
            If c_loanemployerdetail.AddressId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If
            If c_loanemployerdetail.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If c_loanemployerdetail.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If c_loanemployerdetail.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If c_loanemployerdetail.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  LoanEmployerDetailId = {0}", db.BuildParameterName("LoanEmployerDetailId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update c_LoanEmployerDetail set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If c_loanemployerdetail.AccountId.HasValue Then
                If c_loanemployerdetail.AccountId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_loanemployerdetail.AccountId)
                End If
            End If
            If c_loanemployerdetail.EmployerName IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployerName"), DbType.String, c_loanemployerdetail.EmployerName)
            End If
            If c_loanemployerdetail.EmployerContactPerson IsNot Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployerContactPerson"), DbType.String, c_loanemployerdetail.EmployerContactPerson)
            End If
            If c_loanemployerdetail.AddressId.HasValue Then
                If c_loanemployerdetail.AddressId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, c_loanemployerdetail.AddressId)
                End If
            End If
            If c_loanemployerdetail.CreatedBy.HasValue Then
                If c_loanemployerdetail.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_loanemployerdetail.CreatedBy)
                End If
            End If
            If c_loanemployerdetail.CreatedOn.HasValue Then
                If c_loanemployerdetail.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_loanemployerdetail.CreatedOn)
                End If
            End If
            If c_loanemployerdetail.LastModifiedBy.HasValue Then
                If c_loanemployerdetail.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_loanemployerdetail.LastModifiedBy)
                End If
            End If
            If c_loanemployerdetail.LastModifiedOn.HasValue Then
                If c_loanemployerdetail.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_loanemployerdetail.LastModifiedOn)
                End If
            End If

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanEmployerDetailId"), DbType.Int32, c_loanemployerdetail.LoanEmployerDetailId)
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
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes a c_LoanEmployerDetail object from the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be deleted</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal c_loanemployerdetail As c_LoanEmployerDetail) As Integer
            Return Delete(c_loanemployerdetail, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a c_LoanEmployerDetail object from the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be deleted</param>
        ''' <param name="transaction">The transaction under which the delete operation is performed.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction) As Integer
            Return Delete(c_loanemployerdetail, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a c_LoanEmployerDetail object from the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be deleted</param>
        ''' <param name="transaction">The transaction under which the delete operation is performed.</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(c_loanemployerdetail, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a set of c_LoanEmployerDetail objects from the database.
        ''' </summary>
        ''' <param name="criteria">Criteria specifying the c_LoanEmployerDetail objects to be deleted from the database.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a set of c_LoanEmployerDetail objects from the database.
        ''' </summary>
        ''' <param name="criteria">Criteria specifying the c_LoanEmployerDetail objects to be deleted from the database.</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' Deletes a set of c_LoanEmployerDetail objects from the database.
        ''' </summary>
        ''' <param name="criteria">Criteria specifying the c_LoanEmployerDetail objects to be deleted from the database.</param>
        ''' <param name="transaction">The transaction under which the delete operation is performed.</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a set of c_LoanEmployerDetail objects from the database.
        ''' </summary>
        ''' <param name="c_loanemployerdetail">c_LoanEmployerDetail to be deleted</param>
        ''' <param name="criteria">Criteria specifying the c_LoanEmployerDetail objects to be deleted from the database.</param>
        ''' <param name="transaction">The transaction under which the delete operation is performed.</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>The number of affected records.</returns>
        Public Shared Function Delete(ByVal c_loanemployerdetail As c_LoanEmployerDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from c_LoanEmployerDetail")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where LoanEmployerDetailId =  {0}", db.BuildParameterName("LoanEmployerDetailId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanEmployerDetailId"), DbType.Int32, c_loanemployerdetail.LoanEmployerDetailId)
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
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' Retrieves a c_LoanEmployerDetail object from the database based on a given criteria.
        ''' </summary>
        ''' <param name="criteria">Criteria.</param>
        ''' <param name="connectionStringName">Name of the connection string specified in the configuration file</param>
        ''' <returns>List of c_LoanEmployerDetail objects.</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_LoanEmployerDetail)
            Dim sqlCommand As String = "select * from c_LoanEmployerDetail"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand += " where " + criteria
            End If
            Dim db As Database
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
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Retrieves a list of c_LoanEmployerDetail objects.
        ''' </summary>
        ''' <returns>List of c_LoanEmployerDetail objects.</returns>
        Public Shared Function Retrieve() As List(Of c_LoanEmployerDetail)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a list of c_LoanEmployerDetail objects.
        ''' </summary>
        ''' <param name="criteria">criteria</param>
        ''' <returns>List of c_LoanEmployerDetail objects</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_LoanEmployerDetail)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Retrieves a unique c_LoanEmployerDetail object.
        ''' </summary>
        ''' <param name="loanemployerdetailid"></param>
        ''' <returns>c_LoanEmployerDetail object.</returns>
        Public Shared Function RetrieveByKey(ByVal loanemployerdetailid As Integer, ByVal connectionStringName As String) As c_LoanEmployerDetail
            Dim list As List(Of c_LoanEmployerDetail) = Retrieve(String.Format("LoanEmployerDetailId = {0}", loanemployerdetailid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            Else
                Return list(0)
            End If
        End Function

        ''' <summary>
        ''' Retrieves a unique c_LoanEmployerDetail object.
        ''' </summary>
        ''' <param name="loanemployerdetailid"></param>
        ''' <returns>c_LoanEmployerDetail object.</returns>
        Public Shared Function RetrieveByKey(ByVal loanemployerdetailid As Integer) As c_LoanEmployerDetail
            Return RetrieveByKey(loanemployerdetailid, String.Empty)
        End Function

#End Region

#Region "Builder Methods"

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_LoanEmployerDetail)
            Dim localList As New List(Of c_LoanEmployerDetail)
            Dim localItem As c_LoanEmployerDetail
            Do While (dataReader.Read())
                localItem = New c_LoanEmployerDetail()
                If Not Convert.IsDBNull(dataReader("LoanEmployerDetailId")) Then
                    localItem.LoanEmployerDetailId = CType((dataReader("LoanEmployerDetailId")), Integer)
                End If
                If Not Convert.IsDBNull(dataReader("AccountId")) Then
                    localItem.AccountId = CType((dataReader("AccountId")), Integer)
                End If
                If Not Convert.IsDBNull(dataReader("EmployerName")) Then
                    localItem.EmployerName = CType((dataReader("EmployerName")), String)
                End If
                If Not Convert.IsDBNull(dataReader("EmployerContactPerson")) Then
                    localItem.EmployerContactPerson = CType((dataReader("EmployerContactPerson")), String)
                End If
                If Not Convert.IsDBNull(dataReader("AddressId")) Then
                    localItem.AddressId = CType((dataReader("AddressId")), Integer)
                End If
                If Not Convert.IsDBNull(dataReader("CreatedBy")) Then
                    localItem.CreatedBy = CType((dataReader("CreatedBy")), Integer)
                End If
                If Not Convert.IsDBNull(dataReader("CreatedOn")) Then
                    localItem.CreatedOn = CType((dataReader("CreatedOn")), DateTime)
                End If
                If Not Convert.IsDBNull(dataReader("LastModifiedBy")) Then
                    localItem.LastModifiedBy = CType((dataReader("LastModifiedBy")), Integer)
                End If
                If Not Convert.IsDBNull(dataReader("LastModifiedOn")) Then
                    localItem.LastModifiedOn = CType((dataReader("LastModifiedOn")), DateTime)
                End If
                localList.Add(localItem)
            Loop
            Return localList
        End Function

        ''' <summary>
        '''	Converts DataTable to List<c_LoanEmployerDetail> Type.
        ''' </summary>
        ''' <param name="dt">DataTable to be converted to Type List<Type></param>
        ''' <returns>List<Type></returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_LoanEmployerDetail)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim rowCounter As Integer
                Dim rowList As New List(Of c_LoanEmployerDetail)
                Dim temp As New c_LoanEmployerDetail()
                Dim dr As DataRow
                Dim pis() As PropertyInfo = temp.GetType.GetProperties()
                For rowCounter = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(rowCounter)
                    temp = New c_LoanEmployerDetail()
                    For Each pi As PropertyInfo In pis
                        If (dr(pi.Name) Is DBNull.Value) Then
                            pi.SetValue(temp, Nothing, Nothing)
                        Else
                            pi.SetValue(temp, dr(pi.Name), Nothing)
                        End If
                    Next
                    rowList.Add(temp)
                Next
                temp = Nothing
                pis = Nothing

                Return rowList
            End If
        End Function

        ''' <summary>
        '''	Converts List<c_LoanEmployerDetail> to DataTable.
        ''' </summary>
        ''' <param name="c_loanemployerdetailList">List<c_LoanEmployerDetail> to be converted to DataTable</param>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal c_loanemployerdetailList As List(Of c_LoanEmployerDetail)) As DataTable
            If c_loanemployerdetailList.Count = 0 Then
                Return Nothing
            Else
                Dim pis() As PropertyInfo = c_loanemployerdetailList(0).GetType().GetProperties()

                Dim dt As New DataTable()
                Dim columnCount As Integer = 0
                While columnCount < pis.Length
                    Dim pi As PropertyInfo = pis(columnCount)
                    If (pi.PropertyType.IsGenericType) Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                    columnCount += 1
                End While

                Dim dr As DataRow
                Dim rowCounter As Integer = 0
                While rowCounter < c_loanemployerdetailList.Count
                    Dim c_loanemployerdetail As c_LoanEmployerDetail = c_loanemployerdetailList(rowCounter)
                    dr = dt.NewRow()
                    For Each pi As PropertyInfo In pis
                        If pi.GetValue(c_loanemployerdetail, Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(c_loanemployerdetail, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)
                    rowCounter += 1
                End While

                dr = Nothing
                pis = Nothing

                Return dt
            End If
        End Function

#End Region

    End Class

End Namespace
