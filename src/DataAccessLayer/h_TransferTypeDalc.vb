#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	
	Public Class h_TransferTypeDalc
		
#Region "Constructor"

        Public Sub New()
        End Sub

#End Region

		#Region "Insert"

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType)
            Dim TransferTypeId As Integer = 0
		    Insert(h_transfertype, Nothing, String.Empty, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal connectionStringName As String)
            Dim TransferTypeId As Integer = 0
		    Insert(h_transfertype, Nothing, connectionStringName, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="TransferTypeId">Return the auto incremented column value of <see cref="TransferTypeId"/></param>
	    Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByRef TransferTypeId As Integer)
            Insert(h_transfertype, Nothing, String.Empty, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>
        ''' <param name="TransferTypeId">Return the auto incremented column value of <see cref="TransferTypeId"/></param>
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal connectionStringName As String, ByRef TransferTypeId As Integer)
            Insert(h_transfertype, Nothing, connectionStringName, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="TransferTypeId">Return the auto incremented column value of <see cref="TransferTypeId"/></param>
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal transaction As DbTransaction, ByRef TransferTypeId As Integer)
            Insert(h_transfertype, transaction, String.Empty, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim TransferTypeId As Integer = 0
            Insert(h_transfertype, transaction, connectionStringName, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>		
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal transaction As DbTransaction)
            Dim TransferTypeId As Integer = 0
            Insert(h_transfertype, transaction, String.Empty, TransferTypeId)
        End Sub

        ''' <summary>
        ''' This operation is used to insert an instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be inserted.</param>
        ''' <param name="transaction">A valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>
        ''' <param name="TransferTypeId">Return the auto incremented column value of <see cref="TransferTypeId"/></param>
        Public Overloads Shared Sub Insert(ByVal h_transfertype As Pelravia.Bank.Model.h_TransferType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TransferTypeId As Integer)
         
            Dim database As Database

            ' Check if a connectionString name is specified in the connectionStringName
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Use the default database
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use the database specified in the connection string
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim oValue As Object
            Dim sqlQuery As StringBuilder = New StringBuilder
            sqlQuery.Append("insert into h_TransferType(")
            sqlQuery.Append("[Type], [Code], [ShortName], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
			  sqlQuery.AppendFormat("{0}", database.BuildParameterName("Type"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("Code"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("ShortName"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("Name"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			  sqlQuery.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            sqlQuery.Append(" select scope_identity()")
            dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

            If h_transfertype.Type IsNot Nothing Then
				oValue = h_transfertype.Type
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Type"), DbType.Int32, oValue)

            If h_transfertype.Code IsNot Nothing Then
				oValue = h_transfertype.Code
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, oValue)

            If h_transfertype.ShortName IsNot Nothing Then
				oValue = h_transfertype.ShortName
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("ShortName"), DbType.String, oValue)

            If h_transfertype.Name IsNot Nothing Then
				oValue = h_transfertype.Name
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, oValue)

            If h_transfertype.CreatedBy IsNot Nothing Then
				oValue = h_transfertype.CreatedBy
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, oValue)

            If h_transfertype.CreatedOn IsNot Nothing AndAlso h_transfertype.CreatedOn.Value <> DateTime.MinValue Then
				oValue = h_transfertype.CreatedOn
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, oValue)

            If h_transfertype.LastModifiedBy IsNot Nothing Then
				oValue = h_transfertype.LastModifiedBy
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, oValue)

            If h_transfertype.LastModifiedOn IsNot Nothing AndAlso h_transfertype.LastModifiedOn.Value <> DateTime.MinValue Then
				oValue = h_transfertype.LastModifiedOn
			Else
				oValue = DBNull.Value
            End If
			database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, oValue)

            Try
                If transaction Is Nothing Then
                    TransferTypeId = CInt(database.ExecuteScalar(dbCommand))
                Else
                    TransferTypeId = CInt(database.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
		End Sub

		#End Region
			
		#Region "Update"

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
	    Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType) As Integer
            Return Update(h_transfertype, Nothing, Nothing, String.Empty)
	    End Function
        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="transaction">A Valid DbTransaction object.</param>

        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal transaction As DbTransaction) As Integer
            Return Update(h_transfertype, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="transaction">A Valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		

        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(h_transfertype, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="Criteria">The condition that restrict the update operation on h_TransferType table.</param>
        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal criteria As String) As Integer
            Return Update(h_transfertype, criteria, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="Criteria">The condition that restrict the update operation on h_TransferType table.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		

        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(h_transfertype, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="Criteria">The condition that restrict the update operation on h_TransferType table.</param>
        ''' <param name="transaction">A Valid DbTransaction object.</param>		

        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(h_transfertype, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to update an existing instance of <see cref="h_TransferType"/> object
        ''' into the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">An instance of <see cref="h_TransferType"/> class that has to be updated.</param>
        ''' <param name="Criteria">The condition that restrict the update operation on h_TransferType table.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Function Update(ByVal h_transfertype As Model.h_TransferType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
         
            Dim database As Database

            ' Check if a connectionString name is specified in the connectionStringName
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Use the default database
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use the database specified in the connection string
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder

            If h_transfertype.Type IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Type = {0}", database.BuildParameterName("Type"))
            End If

            If h_transfertype.Code IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Code = {0}", database.BuildParameterName("Code"))
            End If

            If h_transfertype.ShortName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ShortName = {0}", database.BuildParameterName("ShortName"))
            End If

            If h_transfertype.Name IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
            End If

            If h_transfertype.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If

            If h_transfertype.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If

            If h_transfertype.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If

            If h_transfertype.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

		    If String.IsNullOrEmpty(criteria) Then
			    sqlQuery.AppendFormat("  where  TransferTypeId = {0}", database.BuildParameterName("TransferTypeId"))
            Else
			    sqlQuery.AppendFormat(" where {0}", criteria)
		    End If
			
            sqlQuery.Insert(0, "update h_TransferType set ")
            dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

            If h_transfertype.Type IsNot Nothing Then
                If h_transfertype.Type.Value = Int32.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("Type"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("Type"), DbType.Int32, h_transfertype.Type)
                End If
            End If
            If h_transfertype.Code IsNot Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, h_transfertype.Code)
            End If
            If h_transfertype.ShortName IsNot Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ShortName"), DbType.String, h_transfertype.ShortName)
            End If
            If h_transfertype.Name IsNot Nothing Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, h_transfertype.Name)
            End If
            If h_transfertype.CreatedBy IsNot Nothing Then
                If h_transfertype.CreatedBy.Value = Int32.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, h_transfertype.CreatedBy)
                End If
            End If
            If h_transfertype.CreatedOn IsNot Nothing Then
                If h_transfertype.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, h_transfertype.CreatedOn)
                End If
            End If
            If h_transfertype.LastModifiedBy IsNot Nothing Then
                If h_transfertype.LastModifiedBy.Value = Int32.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, h_transfertype.LastModifiedBy)
                End If
            End If
            If h_transfertype.LastModifiedOn IsNot Nothing Then
                If h_transfertype.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_transfertype.LastModifiedOn)
                End If
            End If

		    If String.IsNullOrEmpty(criteria) Then
			    database.AddInParameter(dbCommand, database.BuildParameterName("TransferTypeId"), DbType.Int32, h_transfertype.TransferTypeId)
		    End If

            Try
                If transaction Is Nothing Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End Try
		End Function

		#End Region	
	
		#Region "Delete"

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">The instance of <see cref="h_TransferType"/> object that has to be deleted.</param>
        Public Overloads Shared Function Delete(ByVal h_transfertype As Model.h_TransferType) As Integer
            Return Delete(h_transfertype, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">The instance of <see cref="h_TransferType"/> object that has to be deleted.</param>
        ''' <param name="transaction">A Valid DbTransaction object.</param>
        Public Overloads Shared Function Delete(ByVal h_transfertype As Model.h_TransferType, ByVal transaction As DbTransaction) As Integer
            Return Delete(h_transfertype, Nothing, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">The instance of <see cref="h_TransferType"/> object that has to be deleted.</param>
        ''' <param name="transaction">A Valid DbTransaction object.</param>
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Function Delete(ByVal h_transfertype As Model.h_TransferType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(h_transfertype, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
	    ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
	    ''' from the h_TransferType table.
	    ''' </summary>
	    ''' <param name="Criteria">The condition that specifies the delete condition on h_TransferType table.</param>		
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="Criteria">The condition that specifies the delete condition on h_TransferType table.</param>		
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="Criteria">The condition that specifies the delete condition on h_TransferType table.</param>		
        ''' <param name="transaction">A Valid DbTransaction object.</param>		
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to delete an existing instance of <see cref="h_TransferType"/> object
        ''' from the h_TransferType table.
        ''' </summary>
        ''' <param name="h_transfertype">The instance of <see cref="h_TransferType"/> object that has to be deleted.</param>
        ''' <param name="Criteria">The condition that specifies the delete condition on h_TransferType table.</param>		
        ''' <param name="transaction">A Valid DbTransaction object.</param>		
        ''' <param name="connectionStringName">A connection string name to be used for connecting to the database</param>		
        Public Overloads Shared Function Delete(ByVal h_transfertype As Model.h_TransferType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database

            ' Check if a connectionString name is specified in the connectionStringName
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Use the default database
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use the database specified in the connection string
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As StringBuilder = New StringBuilder()
            sqlQuery.AppendFormat("delete from h_TransferType")

            If String.IsNullOrEmpty(criteria) Then
			    sqlQuery.AppendFormat(" where TransferTypeId =  {0}", database.BuildParameterName("TransferTypeId"))
            Else
			    sqlQuery.AppendFormat(" where {0}", criteria)
            End If


            dbCommand = database.GetSqlStringCommand(sqlQuery.ToString())

            If String.IsNullOrEmpty(criteria) Then
			    database.AddInParameter(dbCommand, database.BuildParameterName("TransferTypeId"), DbType.Int32, h_transfertype.TransferTypeId)
            End If

            Try
                If transaction Is Nothing Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex

            Finally
                If transaction Is Nothing AndAlso
                    Not dbCommand.Connection Is Nothing AndAlso
                    dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' This operation is used to retrieve records from the h_TransferType table as a list of <see cref="h_TransferType"/> object
        ''' specified by a criteria given in form of sql query.
        ''' </summary>
        ''' <param name="Criteria">Condition that restricts the retrieval of the h_TransferType object</param>
        ''' <returns>Retrieves a generic List of <see cref="h_TransferType"/> object.</returns>
        ''' <remarks>
        ''' The reader is kept live while more rows get retrieved so that the memory consumption can be reduced
        ''' In this operation, no explicit transaction is specified for the retrieval of a row
        ''' </remarks>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.h_TransferType)
            Dim sqlQuery As String = "select * from h_TransferType"
		    If Not String.IsNullOrEmpty(criteria) Then
			    sqlQuery = sqlQuery + " where " + criteria
		    End If

		    Dim database As Database

            ' Check if a connectionString name is specified in the connectionStringName
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Use the default database
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                ' Use the database specified in the connection string
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing
            Try
                reader = DirectCast(database.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing Then
                    If (Not reader.IsClosed) Then
                        reader.Close()
                    End If
                End If
            End Try

        End Function

        ''' <summary>
        ''' This operation is used to retrieve records from the h_TransferType table as a list of <see cref="h_TransferType"/> object
        ''' .
        ''' </summary>
        ''' <returns>Retrieves a generic List of <see cref="h_TransferType"/> object.</returns>
        ''' <remarks>
        ''' The reader is kept live while more rows get retrieved so that the memory consumption can be reduced
        ''' In this operation, no explicit transaction is specified for the retrieval of a row
        ''' </remarks>
        Public Overloads Shared Function Retrieve() As List(Of Model.h_TransferType)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' This operation is used to retrieve records from the h_TransferType table as a list of <see cref="h_TransferType"/> object
        ''' specified by a criteria given in form of sql query.
        ''' </summary>
        ''' <param name="Criteria">Condition that restricts the retrieval of the h_TransferType object</param>
        ''' <returns>Retrieves a generic List of <see cref="h_TransferType"/> object.</returns>
        ''' <remarks>
        ''' The reader is kept live while more rows get retrieved so that the memory consumption can be reduced
        ''' In this operation, no explicit transaction is specified for the retrieval of a row
        ''' </remarks>
	    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Model.h_TransferType)
            Return Retrieve(criteria, String.Empty)	
        End Function

        ''' <summary>
        ''' This operation is used to retrieve a record from the h_TransferType table as a <see cref="h_TransferType"/> object
        ''' specified by the transfertypeid.
        ''' </summary>
        ''' <param name="transfertypeid">A argument of type Integer that serves as the Search Key.</param>
        ''' <param name="connectionStringName">A connection string name to used for connecting to the database</param>		
        ''' <returns>Returns an instance of <see cref="h_TransferType"/> object.</returns>
        Public Overloads Shared Function RetrieveByKey(ByVal transfertypeid As Integer, ByVal connectionStringName As String) As Model.h_TransferType
            Dim list As List(Of Model.h_TransferType) = Retrieve(String.Format("TransferTypeId = {0}", transfertypeid), connectionStringName)
            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' This operation is used to retrieve a record from the h_TransferType table as a <see cref="h_TransferType"/> object
        ''' specified by the transfertypeid.
        ''' </summary>
        ''' <param name="transfertypeid">A argument of type Integer that serves as the Search Key.</param>
        ''' <returns>Returns an instance of <see cref="h_TransferType"/> object.</returns>
		Public Overloads Shared Function RetrieveByKey(ByVal transfertypeid As Integer) As Model.h_TransferType
            Return RetrieveByKey(transfertypeid, String.Empty)
        End Function

        ''' <summary>
        ''' This method is used for building the strongly typed list of the h_TransferType object 
        '''.
        ''' </summary>
        ''' <param name="dataReader">This param holds the instance of DbDataReader</param>
        ''' <returns>Returns the strongly typed List of <see cref="h_TransferType"/></returns>
        Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.h_TransferType)
            Dim list As List(Of Model.h_TransferType) = New List(Of Model.h_TransferType)()
            Do While dataReader.Read()
                Dim temp As Model.h_TransferType = New Model.h_TransferType

                If Not IsDBNull(dataReader("TransferTypeId")) Then
                    temp.TransferTypeId = (CInt(dataReader("TransferTypeId")))
                End If

                If Not IsDBNull(dataReader("Type")) Then
                    temp.Type = (CInt(dataReader("Type")))
                End If

                If Not IsDBNull(dataReader("Code")) Then
                    temp.Code = (CStr(dataReader("Code")))
                End If

                If Not IsDBNull(dataReader("ShortName")) Then
                    temp.ShortName = (CStr(dataReader("ShortName")))
                End If

                If Not IsDBNull(dataReader("Name")) Then
                    temp.Name = (CStr(dataReader("Name")))
                End If

                If Not IsDBNull(dataReader("CreatedBy")) Then
                    temp.CreatedBy = (CInt(dataReader("CreatedBy")))
                End If

                If Not IsDBNull(dataReader("CreatedOn")) Then
                    temp.CreatedOn = (CDate(dataReader("CreatedOn")))
                End If

                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    temp.LastModifiedBy = (CInt(dataReader("LastModifiedBy")))
                End If

                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    temp.LastModifiedOn = (CDate(dataReader("LastModifiedOn")))
                End If

                list.Add(temp)
            Loop
            Return list
        End Function

#End Region	

#Region "Conversion"

        ''' <summary>
        ''' This method is used for converting the rows of a DataTable into a strongly typed list of the h_TransferType object.
        ''' </summary>
        ''' <param name="dt">The DataTable whose rows have to be converted.</param>
        ''' <returns>Returns the strongly typed List of <see cref="h_TransferType"/>, or Nothing when the table has no rows.</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.h_TransferType)
            Dim dataRow As DataRow
            Dim item As Model.h_TransferType
            Dim list As List(Of Model.h_TransferType)
            Dim rowIndex As Integer
            Dim properties As PropertyInfo()

            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                list = New List(Of Model.h_TransferType)()
                item = New Model.h_TransferType()
                properties = item.GetType().GetProperties()
                For rowIndex = 0 To dt.Rows.Count - 1
                    dataRow = dt.Rows(rowIndex)
                    item = New Model.h_TransferType()
                    For Each prop As PropertyInfo In properties
                        If dataRow(prop.Name) Is DBNull.Value Then
                            prop.SetValue(item, Nothing, Nothing)
                        Else
                            prop.SetValue(item, dataRow(prop.Name), Nothing)
                        End If
                    Next
                    list.Add(item)
                Next
                item = Nothing
                properties = Nothing
                Return list
            End If
        End Function

        ''' <summary>
        ''' This method is used for converting a list of the h_TransferType object into a DataTable.
        ''' </summary>
        ''' <param name="h_transfertypeList">The list of <see cref="h_TransferType"/> objects that has to be converted.</param>
        ''' <returns>Returns a DataTable with one row per object, or Nothing when the list is empty.</returns>
        Public Shared Function ToDataTable(ByVal h_transfertypeList As List(Of Model.h_TransferType)) As DataTable
            Dim dataRow As DataRow
            Dim table As DataTable
            Dim item As Model.h_TransferType
            Dim index As Integer
            Dim properties As PropertyInfo()

            If h_transfertypeList.Count = 0 Then
                Return Nothing
            Else
                properties = h_transfertypeList(0).GetType().GetProperties()
                table = New DataTable()
                For index = 0 To properties.Length - 1
                    Dim prop As PropertyInfo = properties(index)
                    If prop.PropertyType.IsGenericType Then
                        table.Columns.Add(New DataColumn(prop.Name, System.Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next
                For index = 0 To h_transfertypeList.Count - 1
                    item = h_transfertypeList(index)
                    dataRow = table.NewRow()
                    For Each prop As PropertyInfo In properties
                        If prop.GetValue(item, Nothing) Is Nothing Then
                            dataRow(prop.Name) = DBNull.Value
                        Else
                            dataRow(prop.Name) = prop.GetValue(item, Nothing)
                        End If
                    Next
                    table.Rows.Add(dataRow)
                Next
                dataRow = Nothing
                properties = Nothing
                Return table
            End If
        End Function

#End Region

    End Class

End Namespace
