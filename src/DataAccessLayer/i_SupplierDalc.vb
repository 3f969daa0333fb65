Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

    ''' <summary>
    ''' This class provides data access methods for performing the following actions on the table 'i_Supplier' 
    ''' CREATE, RETRIEVE, UPDATE, DELETE, BUILDLIST, TOLISTOFOBJECTS, TODATATABLE
    ''' </summary>
    Public Class i_SupplierDalc

#Region "Public static Methods."
        ''' <summary>
        ''' Inserts an entry into table 'i_Supplier'. 
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier)
            Dim SupplierId As Int32 = 0
            Insert(i_supplier, Nothing, String.Empty, SupplierId)
        End Sub

        ''' <summary>
        ''' Inserts an entry into table 'i_Supplier'. 
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal connectionStringName As String)
            Dim SupplierId As Int32 = 0
            Insert(i_supplier, Nothing, connectionStringName, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="SupplierId">Auto generated SupplierId</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByRef SupplierId As Int32)
            Insert(i_supplier, Nothing, String.Empty, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <param name="SupplierId">Auto generated SupplierId</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal connectionStringName As String, ByRef SupplierId As Int32)
            Insert(i_supplier, Nothing, connectionStringName, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier"> Model i_Supplier </param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="SupplierId">auto generated SupplierId</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction, ByRef SupplierId As Int32)
            Insert(i_supplier, transaction, String.Empty, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier"> Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim SupplierId As Int32 = 0
            Insert(i_supplier, transaction, connectionStringName, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier"> Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction)
            Dim SupplierId As Int32 = 0
            Insert(i_supplier, transaction, String.Empty, SupplierId)
        End Sub


        ''' <summary>
        ''' Insert entry into table 'i_Supplier'
        ''' </summary>
        ''' <param name="i_supplier"> Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <param name="SupplierId">Auto SupplierId</param>
        Public Overloads Shared Sub Insert(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SupplierId As Int32)
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder
            Dim o_Obj As Object

            sqlQuery.Append("insert into i_Supplier(")
            sqlQuery.Append("[SupplierName], [ContactPerson], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [RegistrationDate], [SupplierCode]")
            sqlQuery.Append(") values( ")
            sqlQuery.AppendFormat("{0}", db.BuildParameterName("SupplierName"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ContactPerson"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("RegistrationDate"))
            sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SupplierCode"))
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ''////InParameter
            If i_supplier.SupplierName IsNot Nothing Then
                o_Obj = i_supplier.SupplierName
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SupplierName"), DbType.String, o_Obj)

            If i_supplier.ContactPerson IsNot Nothing Then
                o_Obj = i_supplier.ContactPerson
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("ContactPerson"), DbType.String, o_Obj)

            If i_supplier.AddressId.HasValue Then
                o_Obj = i_supplier.AddressId
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, o_Obj)

            If i_supplier.CreatedBy.HasValue Then
                o_Obj = i_supplier.CreatedBy
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, o_Obj)

            If i_supplier.CreatedOn.HasValue AndAlso i_supplier.CreatedOn.Value <> DateTime.MinValue Then
                o_Obj = i_supplier.CreatedOn
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_Obj)

            If i_supplier.LastModifiedBy.HasValue Then
                o_Obj = i_supplier.LastModifiedBy
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_Obj)

            If i_supplier.LastModifiedOn.HasValue AndAlso i_supplier.LastModifiedOn.Value <> DateTime.MinValue Then
                o_Obj = i_supplier.LastModifiedOn
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_Obj)

            If i_supplier.RegistrationDate.HasValue AndAlso i_supplier.RegistrationDate.Value <> DateTime.MinValue Then
                o_Obj = i_supplier.RegistrationDate
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, o_Obj)

            If i_supplier.SupplierCode IsNot Nothing Then
                o_Obj = i_supplier.SupplierCode
            Else
                o_Obj = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("SupplierCode"), DbType.String, o_Obj)

            ''/// EndofGen-Individual
            Try
                If transaction Is Nothing Then
                    SupplierId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    SupplierId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                'You can log the error message here
                Throw ex
            Finally
                '/// Close connection
                If (transaction Is Nothing) Then
                    If (Not dbCommand.Connection Is Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
                '/// End-of-Close connection
            End Try
        End Sub


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier) As Int32
            Return Update(i_supplier, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction) As Int32
            Return Update(i_supplier, Nothing, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Update(i_supplier, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="criteria">Critera to identify record(s) to update</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal criteria As String) As Int32
            Return Update(i_supplier, criteria, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="criteria">Critera to identify record(s) to update</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Update(i_supplier, criteria, Nothing, connectionStringName)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="criteria">Critera to identify record(s) to update</param>
        ''' <param name="transaction">Transaction to use</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Update(i_supplier, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Updates a record in the 'i_Supplier' table.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="criteria">Critera to identify record(s) to update</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        Public Overloads Shared Function Update(ByVal i_supplier As i_Supplier, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim updateCriteria As New StringBuilder

            ''/// checks for value
            If (i_supplier.SupplierName IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("SupplierName = {0}", db.BuildParameterName("SupplierName"))
            End If

            ''/// checks for value
            If (i_supplier.ContactPerson IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("ContactPerson = {0}", db.BuildParameterName("ContactPerson"))
            End If

            ''/// checks for value
            If (i_supplier.AddressId IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
            End If

            ''/// checks for value
            If (i_supplier.CreatedBy IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            ''/// checks for value
            If (i_supplier.CreatedOn IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            ''/// checks for value
            If (i_supplier.LastModifiedBy IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            ''/// checks for value
            If (i_supplier.LastModifiedOn IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ''/// checks for value
            If (i_supplier.RegistrationDate IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("RegistrationDate = {0}", db.BuildParameterName("RegistrationDate"))
            End If

            ''/// checks for value
            If (i_supplier.SupplierCode IsNot Nothing) Then
                If (Not String.IsNullOrEmpty(updateCriteria.ToString())) Then
                    updateCriteria.Append(", ")
                End If
                updateCriteria.AppendFormat("SupplierCode = {0}", db.BuildParameterName("SupplierCode"))
            End If

            If updateCriteria.Length = 0 Then
                Return 0
            End If

            ''/// Adding WHERE clause to query
            If (String.IsNullOrEmpty(criteria)) Then
                updateCriteria.AppendFormat("  where  SupplierId = {0}", db.BuildParameterName("SupplierId"))
            Else
                updateCriteria.AppendFormat(" where {0}", criteria)
            End If
            updateCriteria.Insert(0, "update i_Supplier set ")
            dbCommand = db.GetSqlStringCommand(updateCriteria.ToString())


            ''/// checks for value
            If (i_supplier.SupplierName IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SupplierName"), DbType.String, i_supplier.SupplierName)
            End If
            ''/// checks for value
            If (i_supplier.ContactPerson IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ContactPerson"), DbType.String, i_supplier.ContactPerson)
            End If
            ''/// checks for value
            If (i_supplier.AddressId IsNot Nothing) Then
                If i_supplier.AddressId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AddressId"), DbType.Int32, i_supplier.AddressId)
                End If
            End If
            ''/// checks for value
            If (i_supplier.CreatedBy IsNot Nothing) Then
                If i_supplier.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, i_supplier.CreatedBy)
                End If
            End If
            ''/// checks for value
            If (i_supplier.CreatedOn IsNot Nothing) Then
                If i_supplier.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_supplier.CreatedOn)
                End If
            End If
            ''/// checks for value
            If (i_supplier.LastModifiedBy IsNot Nothing) Then
                If i_supplier.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_supplier.LastModifiedBy)
                End If
            End If
            ''/// checks for value
            If (i_supplier.LastModifiedOn IsNot Nothing) Then
                If i_supplier.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_supplier.LastModifiedOn)
                End If
            End If
            ''/// checks for value
            If (i_supplier.RegistrationDate IsNot Nothing) Then
                If i_supplier.RegistrationDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RegistrationDate"), DbType.DateTime, i_supplier.RegistrationDate)
                End If
            End If
            ''/// checks for value
            If (i_supplier.SupplierCode IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SupplierCode"), DbType.String, i_supplier.SupplierCode)
            End If
            ''/// EndofGen-Individual
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SupplierId"), DbType.Int32, i_supplier.SupplierId)
            End If
            Try
                If (transaction Is Nothing) Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                'You can log the error message here
                Throw ex
            Finally
                ''/// Close connection
                If (transaction Is Nothing) Then
                    If (Not dbCommand.Connection Is Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
                ''/// End-of-Close connection
            End Try
        End Function

        ''' <summary>
        ''' Deletes a record from the 'i_Supplier' table by its primary key.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal i_supplier As i_Supplier) As Int32
            Return Delete(i_supplier, Nothing, Nothing, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the 'i_Supplier' table by its primary key.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction) As Int32
            Return Delete(i_supplier, Nothing, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the 'i_Supplier' table by its primary key.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal i_supplier As i_Supplier, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Return Delete(i_supplier, Nothing, transaction, connectionStringName)
        End Function


        ''' <summary>
        '''Deletes a record from the 'i_Supplier' table by table criteria.
        ''' </summary>
        ''' <param name="criteria">Search Criteria</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Int32
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function


        ''' <summary>
        '''Deletes a record from the 'i_Supplier' table by table criteria.
        ''' </summary>
        ''' <param name="criteria">Search Criteria</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function


        ''' <summary>
        '''Deletes a record from the 'i_Supplier' table by table criteria.
        ''' </summary>
        ''' <param name="criteria">Search Criteria</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function


        ''' <summary>
        ''' Deletes a record from the 'i_Supplier' table by its primary key or by criteria.
        ''' </summary>
        ''' <param name="i_supplier">Model i_Supplier</param>
        ''' <param name="criteria">Search Criteria</param>
        ''' <param name="transaction">Transaction to use</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <returns>Returns the number of rows affected</returns>
        Public Overloads Shared Function Delete(ByVal i_supplier As i_Supplier, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from i_Supplier")

            If (String.IsNullOrEmpty(criteria)) Then
                sqlQuery.AppendFormat(" where SupplierId =  {0}", db.BuildParameterName("SupplierId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SupplierId"), DbType.Int32, i_supplier.SupplierId)
            End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                'You can log the error message here
                Throw ex
            Finally
                '/// Close connection
                If (transaction Is Nothing) Then
                    If (Not dbCommand.Connection Is Nothing) Then
                        If (dbCommand.Connection.State = ConnectionState.Open) Then
                            dbCommand.Connection.Close()
                        End If
                    End If
                End If
                '/// End-of-Close connection
            End Try
        End Function

        ''' <summary>
        '''Retrieves record(s) from the i_Supplier table by criteria.
        ''' </summary>
        ''' <param name="criteria">Search Criteria</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <returns>Returns list of 'i_Supplier' entities that satisfy a condition specified by the criteria</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_Supplier)
            ''/// Setup command string
            Dim sqlQuery As String = "select * from i_Supplier"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If
            ''/// if connection string has not been specified then get the default connection string name
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ''/// retrieve record and collect them in this datareader
            Dim dataReader As DbDataReader = Nothing
            Try
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                ''/// convert datareader to typed list of i_Supplier objects
                Return BuildList(dataReader)
            Catch ex As Exception
                'You can log the error message here
                Throw ex
            Finally
                ''/// always close datareader which releases a connection
                If Not (dataReader Is Nothing) Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function


        ''' <summary>
        ''' Retrieves all records from the 'i_Supplier' table.
        ''' </summary>
        ''' <returns>Returns list of 'i_Supplier' entities</returns>
        Public Overloads Shared Function Retrieve() As List(Of i_Supplier)
            Return Retrieve(String.Empty, String.Empty)
        End Function


        ''' <summary>
        ''' Retrieves a list of model objects by query criteria
        ''' </summary>
        ''' <param name="criteria">Query criteria</param>
        ''' <returns>Returns a list of 'i_Supplier' entities</returns>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of i_Supplier)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Retrieves a object from the i_Supplier table by its primary key.
        ''' </summary>
        ''' <param name="supplierid">Database column: supplierid Type: system.Int32</param>
        ''' <param name="connectionStringName">Name of connection string to use</param>
        ''' <returns>Returns a unique i_Supplier by the primary key</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal supplierid As Int32, ByVal connectionStringName As String) As i_Supplier
            Dim listObj As List(Of i_Supplier) = Retrieve(String.Format("SupplierId = {0}", supplierid), connectionStringName)
            If listObj.Count = 0 Then
                Return Nothing
            End If
            Return listObj(0)
        End Function


        ''' <summary>
        ''' Retrieves a object from the i_Supplier table by its primary key.
        ''' </summary>
        ''' <param name="supplierid"> value for supplierid</param>
        ''' <returns>Returns a unique i_Supplier by the with the given criteria</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal supplierid As Int32) As i_Supplier
            Return RetrieveByKey(supplierid, String.Empty)
        End Function


#End Region
#Region "Private static methods"

        ''' <summary>
        ''' Builds a list of i_Supplier objects from a datareader.
        ''' </summary>
        ''' <param name="dataReader">Datareader to load objects from.</param>
        ''' <returns>Returns a typed list of i_Supplier objects.</returns>
        Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_Supplier)
            Dim listObj As New List(Of i_Supplier)()
            While dataReader.Read()
                Dim obj As New i_Supplier()
                If Not IsDBNull(dataReader("SupplierId")) Then
                    obj.SupplierId = CInt(dataReader("SupplierId"))
                End If
                If Not IsDBNull(dataReader("SupplierName")) Then
                    obj.SupplierName = CStr(dataReader("SupplierName"))
                End If
                If Not IsDBNull(dataReader("ContactPerson")) Then
                    obj.ContactPerson = CStr(dataReader("ContactPerson"))
                End If
                If Not IsDBNull(dataReader("AddressId")) Then
                    obj.AddressId = CInt(dataReader("AddressId"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    obj.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    obj.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    obj.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    obj.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("RegistrationDate")) Then
                    obj.RegistrationDate = CDate(dataReader("RegistrationDate"))
                End If
                If Not IsDBNull(dataReader("SupplierCode")) Then
                    obj.SupplierCode = CStr(dataReader("SupplierCode"))
                End If

                listObj.Add(obj)
            End While
            Return listObj
        End Function

#End Region
#Region "DataTable To List Of objects Methods"
        ''' <summary>
        '''  binds datatable to list of 'i_Supplier' objects
        ''' </summary>
        Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_Supplier)
            Dim i_supplierList As New List(Of i_Supplier)()
            Dim i_supplierObj As New i_Supplier()
            Dim propertyInfo As PropertyInfo() = i_supplierObj.GetType().GetProperties()
            Dim dr As DataRow
            Dim i As Int32
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    i_supplierObj = New i_Supplier()
                    For Each pi As PropertyInfo In propertyInfo
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(i_supplierObj, Nothing, Nothing)
                        Else
                            pi.SetValue(i_supplierObj, dr(pi.Name), Nothing)
                        End If
                    Next
                    i_supplierList.Add(i_supplierObj)
                Next
                i_supplierObj = Nothing
                propertyInfo = Nothing
                Return i_supplierList
            End If
        End Function
#End Region

#Region "Datatable Generic List Methods"
        ''' <summary>
        ''' binds list of.Model.i_Supplier objects to datatable
        ''' </summary>
        Public Overloads Shared Function ToDataTable(ByVal i_supplierList As List(Of i_Supplier)) As DataTable
            If i_supplierList.Count = 0 Then
                Return Nothing
            Else

                Dim propertyInfo As PropertyInfo() = i_supplierList(0).GetType().GetProperties()
                Dim dt As DataTable = New DataTable()
                Dim dr As DataRow
                Dim i As Int32 = 0
                While i < propertyInfo.Length
                    Dim pi As PropertyInfo = propertyInfo(i)
                    If pi.PropertyType.IsGenericType = True Then
                        dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                    End If
                    i = i + 1
                End While
                i = 0
                While i < i_supplierList.Count
                    Dim i_supplierObj As i_Supplier = i_supplierList(i)
                    dr = dt.NewRow()
                    For Each pi As PropertyInfo In propertyInfo
                        If pi.GetValue(i_supplierObj, Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(i_supplierObj, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)
                    i = i + 1
                End While
                dr = Nothing
                propertyInfo = Nothing
                Return dt
            End If
        End Function

#End Region

    End Class
End Namespace
