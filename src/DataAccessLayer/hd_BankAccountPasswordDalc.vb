#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    Public Class hd_BankAccountPasswordDalc


#Region " Public Methods "


#Region " Insert "

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <remarks>
        ''' This method opens its own connection to the database and commits the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword)

            Dim newId As Integer = 0
            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, Nothing, String.Empty, newId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="connectionStringName">Connection string name for the application's data source.</param>
        ''' <remarks>
        ''' This method opens its own connection to the database and commits the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal connectionStringName As String)

            Dim newId As Integer = 0
            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, Nothing, connectionStringName, newId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <remarks>
        ''' This method opens its own connection to the database and commits the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByRef BankAccountPasswordId As Integer)

            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, Nothing, String.Empty, BankAccountPasswordId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="connectionStringName">Connection string name for the application's data source.</param>
        ''' <remarks>
        ''' This method opens its own connection to the database and commits the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal connectionStringName As String, ByRef BankAccountPasswordId As Integer)

            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, Nothing, connectionStringName, BankAccountPasswordId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>
        ''' This method uses the transaction object passed as an argument 
        ''' and does not commit or rollback the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction, ByRef BankAccountPasswordId As Integer)

            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, transaction, String.Empty, BankAccountPasswordId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name for the application's data source.</param>
        ''' <remarks>
        ''' This method uses the transaction object passed as an argument 
        ''' and does not commit or rollback the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim newId As Integer = 0
            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, transaction, connectionStringName, newId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <remarks>
        ''' This method uses the transaction object passed as an argument 
        ''' and does not commit or rollback the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction)

            Dim newId As Integer = 0
            hd_BankAccountPasswordDalc.Insert(hd_bankaccountpassword, transaction, String.Empty, newId)

        End Sub

        ''' <summary>
        ''' This method inserts a record into the hd_BankAccountPassword table.
        ''' </summary>
        ''' <param name="hd_bankaccountpassword">A modified instance of hd_BankAccountPassword class that needs to be inserted in the database.</param>
        ''' <param name="transaction">A valid transaction object.</param>
        ''' <param name="connectionStringName">Connection string name for the application's data source.</param>
        ''' <remarks>
        ''' This method uses the transaction object passed as an argument 
        ''' and does not commit or rollback the transaction.
        ''' </remarks>
        Public Shared Sub Insert(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BankAccountPasswordId As Integer)

            Dim db As Database
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.Append("insert into hd_BankAccountPassword(")
            sqlCommand.Append("[AccountId], [LoginId], [Pin], [EnableDisable], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LoginId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Pin"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnableDisable"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            sqlCommand.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            Dim ParameterValue As Object

            If hd_bankaccountpassword.AccountId.HasValue Then
                ParameterValue = hd_bankaccountpassword.AccountId
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, ParameterValue)

            If hd_bankaccountpassword.LoginId.HasValue Then
                ParameterValue = hd_bankaccountpassword.LoginId
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.Int32, ParameterValue)

            If Not hd_bankaccountpassword.Pin Is Nothing Then
                ParameterValue = hd_bankaccountpassword.Pin
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("Pin"), DbType.String, ParameterValue)

            If hd_bankaccountpassword.EnableDisable.HasValue Then
                ParameterValue = hd_bankaccountpassword.EnableDisable
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("EnableDisable"), DbType.Boolean, ParameterValue)

            If hd_bankaccountpassword.CreatedBy.HasValue Then
                ParameterValue = hd_bankaccountpassword.CreatedBy
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, ParameterValue)

            If hd_bankaccountpassword.CreatedOn.HasValue AndAlso hd_bankaccountpassword.CreatedOn.Value <> DateTime.MinValue Then
                ParameterValue = hd_bankaccountpassword.CreatedOn
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, ParameterValue)

            If hd_bankaccountpassword.LastModifiedBy.HasValue Then
                ParameterValue = hd_bankaccountpassword.LastModifiedBy
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, ParameterValue)

            If hd_bankaccountpassword.LastModifiedOn.HasValue AndAlso hd_bankaccountpassword.LastModifiedOn.Value <> DateTime.MinValue Then
                ParameterValue = hd_bankaccountpassword.LastModifiedOn
            Else
                ParameterValue = System.DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, ParameterValue)


            Try
                ' If an existing transaction is passed in, then 
                ' use it to execute the ExecuteScalar command.
                If transaction Is Nothing Then
                    BankAccountPasswordId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    BankAccountPasswordId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' If we are not using a transaction, then we need to make sure that 
                ' the connection opened in this method is closed.
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

        End Sub

#End Region

#Region " Update "

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' A criteria is used to update one or more records in the table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal criteria As String) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' A criteria is used to update one or more records in the table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' A criteria is used to update one or more records in the table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return hd_BankAccountPasswordDalc.Update(hd_bankaccountpassword, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method updates a record in the hd_BankAccountPassword table.
        ''' A criteria is used to update one or more records in the table.
        ''' </summary>
        Public Shared Function Update(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder

            If hd_bankaccountpassword.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If hd_bankaccountpassword.LoginId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoginId = {0}", db.BuildParameterName("LoginId"))
            End If

            If Not hd_bankaccountpassword.Pin Is Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Pin = {0}", db.BuildParameterName("Pin"))
            End If

            If hd_bankaccountpassword.EnableDisable.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("EnableDisable = {0}", db.BuildParameterName("EnableDisable"))
            End If

            If hd_bankaccountpassword.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If hd_bankaccountpassword.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If hd_bankaccountpassword.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If hd_bankaccountpassword.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If


            If sqlCommand.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  BankAccountPasswordId = {0}", db.BuildParameterName("BankAccountPasswordId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand.Insert(0, "update hd_BankAccountPassword set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If hd_bankaccountpassword.AccountId.HasValue Then
                If hd_bankaccountpassword.AccountId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, hd_bankaccountpassword.AccountId)
                End If
            End If

            If hd_bankaccountpassword.LoginId.HasValue Then
                If hd_bankaccountpassword.LoginId.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoginId"), DbType.Int32, hd_bankaccountpassword.LoginId)
                End If
            End If

            If Not hd_bankaccountpassword.Pin Is Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Pin"), DbType.String, hd_bankaccountpassword.Pin)
            End If

            If hd_bankaccountpassword.EnableDisable.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnableDisable"), DbType.Boolean, hd_bankaccountpassword.EnableDisable)
            End If

            If hd_bankaccountpassword.CreatedBy.HasValue Then
                If hd_bankaccountpassword.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, hd_bankaccountpassword.CreatedBy)
                End If
            End If

            If hd_bankaccountpassword.CreatedOn.HasValue Then
                If DateTime.Compare(hd_bankaccountpassword.CreatedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, hd_bankaccountpassword.CreatedOn)
                End If
            End If

            If hd_bankaccountpassword.LastModifiedBy.HasValue Then
                If hd_bankaccountpassword.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, hd_bankaccountpassword.LastModifiedBy)
                End If
            End If

            If hd_bankaccountpassword.LastModifiedOn.HasValue Then
                If DateTime.Compare(hd_bankaccountpassword.LastModifiedOn.Value, DateTime.MinValue) = 0 Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, hd_bankaccountpassword.LastModifiedOn)
                End If
            End If


            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BankAccountPasswordId"), DbType.Int32, hd_bankaccountpassword.BankAccountPasswordId)
            End If

            Dim rowsAffected As Integer

            Try
                ' If an existing transaction is passed in, then 
                ' use it to execute the ExecuteNonQuery command.

                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' If we are not using a transaction, then we need to make sure that 
                ' the connection opened in this method is closed.
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return rowsAffected

        End Function

#End Region

#Region " Delete "

        ''' <summary>
        ''' This method deletes a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal hd_bankaccountpassword As hd_BankAccountPassword) As Integer

            Return hd_BankAccountPasswordDalc.Delete(hd_bankaccountpassword, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction) As Integer

            Return hd_BankAccountPasswordDalc.Delete(hd_bankaccountpassword, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record in the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return hd_BankAccountPasswordDalc.Delete(hd_bankaccountpassword, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method deletes one or more records from the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Return hd_BankAccountPasswordDalc.Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes one or more records from the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return hd_BankAccountPasswordDalc.Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' This method deletes one or more records from the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return hd_BankAccountPasswordDalc.Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes one or more records from the hd_BankAccountPassword table.
        ''' </summary>
        Public Shared Function Delete(ByVal hd_bankaccountpassword As hd_BankAccountPassword, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlCommand As New StringBuilder
            sqlCommand.AppendFormat("delete from hd_BankAccountPassword")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where BankAccountPasswordId =  {0}", db.BuildParameterName("BankAccountPasswordId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BankAccountPasswordId"), DbType.Int32, hd_bankaccountpassword.BankAccountPasswordId)
            End If

            Dim rowsAffected As Integer

            Try
                ' If an existing transaction is passed in, then 
                ' use it to execute the ExecuteNonQuery command.
                If transaction Is Nothing Then
                    rowsAffected = db.ExecuteNonQuery(dbCommand)
                Else
                    rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' If we are not using a transaction, then we need to make sure that 
                ' the connection opened in this method is closed.
                If transaction Is Nothing AndAlso _
                   Not dbCommand.Connection Is Nothing AndAlso _
                   dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try

            Return rowsAffected

        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' This method returns a list of records by executing a dynamic query.
        ''' </summary>
        Public Overloads Shared Function Retrieve( _
                                                  ByVal criteria As String, ByVal connectionStringName As String) _
                                                  As List(Of hd_BankAccountPassword)

            Dim sqlCommand As String = "select * from hd_BankAccountPassword"

            If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand = String.Concat(sqlCommand, " where ", criteria)
            End If

            Dim db As Database
            ' Create the Database object, using the default database service. The
            ' default database service is determined through configuration.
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
                ' Close the DataReader.
                If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' This method returns a list of records by executing a dynamic query.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of hd_BankAccountPassword)

            Return hd_BankAccountPasswordDalc.Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' This method returns a list of records by executing a dynamic query.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of hd_BankAccountPassword)

            Return hd_BankAccountPasswordDalc.Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' This method retrieves a record from the hd_BankAccountPassword table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal bankaccountpasswordid As Integer, ByVal connectionStringName As String) As hd_BankAccountPassword

            Dim hd_bankaccountpasswordList As List(Of hd_BankAccountPassword) = hd_BankAccountPasswordDalc.Retrieve( _
                String.Format("BankAccountPasswordId = {0}", bankaccountpasswordid), connectionStringName _
            )

            If hd_bankaccountpasswordList.Count = 0 Then
                Return Nothing
            End If

            Return hd_bankaccountpasswordList(0)

        End Function

        ''' <summary>
        ''' This method retrieves a record from the hd_BankAccountPassword table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal bankaccountpasswordid As Integer) As hd_BankAccountPassword

            Return hd_BankAccountPasswordDalc.RetrieveByKey(bankaccountpasswordid, String.Empty)

        End Function

#End Region

#End Region

#Region " Helper Methods "

        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of hd_BankAccountPassword)

            Dim hd_bankaccountpasswordList As New List(Of hd_BankAccountPassword)

            While dataReader.Read()

                Dim hd_bankaccountpassword As New hd_BankAccountPassword

                If Not IsDBNull(dataReader("BankAccountPasswordId")) Then hd_bankaccountpassword.BankAccountPasswordId = CType(dataReader("BankAccountPasswordId"), Integer)
                If Not IsDBNull(dataReader("AccountId")) Then hd_bankaccountpassword.AccountId = CType(dataReader("AccountId"), Integer)
                If Not IsDBNull(dataReader("LoginId")) Then hd_bankaccountpassword.LoginId = CType(dataReader("LoginId"), Integer)
                If Not IsDBNull(dataReader("Pin")) Then hd_bankaccountpassword.Pin = CType(dataReader("Pin"), String)
                If Not IsDBNull(dataReader("EnableDisable")) Then hd_bankaccountpassword.EnableDisable = CType(dataReader("EnableDisable"), Boolean)
                If Not IsDBNull(dataReader("CreatedBy")) Then hd_bankaccountpassword.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If Not IsDBNull(dataReader("CreatedOn")) Then hd_bankaccountpassword.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then hd_bankaccountpassword.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then hd_bankaccountpassword.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                hd_bankaccountpasswordList.Add(hd_bankaccountpassword)

            End While

            Return hd_bankaccountpasswordList

        End Function

#End Region

#Region "Data Type Conversion"

        ''' <summary>
        ''' This method converts datatable to object.
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of hd_BankAccountPassword)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim output As New List(Of hd_BankAccountPassword)
            Dim entity As New hd_BankAccountPassword
            Dim dr As DataRow
            Dim propertyInfo As PropertyInfo()
            propertyInfo = entity.GetType().GetProperties()
            For rowNumber As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowNumber)
                entity = New hd_BankAccountPassword()
                For Each pInfo As PropertyInfo In propertyInfo
                    If (dr(pInfo.Name) Is DBNull.Value) Then
                        pInfo.SetValue(entity, Nothing, Nothing)
                    Else
                        pInfo.SetValue(entity, dr(pInfo.Name), Nothing)
                    End If
                Next
                output.Add(entity)
            Next
            entity = Nothing
            propertyInfo = Nothing
            Return output
        End Function

        ''' <summary>
        ''' This method converts list of objects to datatable
        ''' </summary>
        ''' <param name="hd_bankaccountpasswordList"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToDataTable(ByVal hd_bankaccountpasswordList As List(Of hd_BankAccountPassword)) As DataTable
            If hd_bankaccountpasswordList.Count = 0 Then Return Nothing

            Dim propertyInfo As PropertyInfo() = hd_bankaccountpasswordList.Item(0).GetType().GetProperties()
            Dim dt As DataTable = New DataTable
            Dim dr As DataRow
            Dim hd_bankaccountpassword As hd_BankAccountPassword

            For Each pInfo As PropertyInfo In propertyInfo
                If pInfo.PropertyType.IsGenericType = True Then
                    dt.Columns.Add(New DataColumn(pInfo.Name, Type.GetType(pInfo.PropertyType.ToString().Substring(pInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pInfo.Name, pInfo.PropertyType))
                End If
            Next

            For rowIndex As Integer = 0 To hd_bankaccountpasswordList.Count - 1
                hd_bankaccountpassword = hd_bankaccountpasswordList.Item(rowIndex)
                dr = dt.NewRow
                For Each pInfo As PropertyInfo In propertyInfo
                    If pInfo.GetValue(hd_bankaccountpassword, Nothing) Is Nothing Then
                        dr(pInfo.Name) = DBNull.Value
                    Else
                        dr(pInfo.Name) = pInfo.GetValue(hd_bankaccountpassword, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            propertyInfo = Nothing
            hd_bankaccountpassword = Nothing
            Return dt
        End Function

#End Region

    End Class
End Namespace
