#Region "Namespace Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer
Public Class p_CommitteeMemberTypeDalc

#Region "Insert Overloads"


	''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    Public Overloads Shared Sub Insert( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType)

        Insert( _
            p_committeemembertype, _
            Nothing, _
            String.Empty, _
            Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    Public Overloads Shared Sub Insert( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
       ByVal connectionStringName As String)

        Insert( _
            p_committeemembertype, _
            Nothing, _
            connectionStringName, _
            Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="CommitteeMemberTypeId">Value of CommitteeMemberTypeId in p_CommitteeMemberType table.</param>
    Public Overloads Shared Sub Insert( _
      ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
      ByRef CommitteeMemberTypeId As Int32)

        Insert( _
            p_committeemembertype, _
            Nothing, _
            String.Empty, _
            CommitteeMemberTypeId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <param name="CommitteeMemberTypeId">Value of CommitteeMemberTypeId in p_CommitteeMemberType table.</param>
    Public Overloads Shared Sub Insert( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
       ByVal connectionStringName As String, _
       ByRef CommitteeMemberTypeId As Int32)

        Insert( _
            p_committeemembertype, _
            Nothing, _
            connectionStringName, _
            CommitteeMemberTypeId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="CommitteeMemberTypeId">Value of CommitteeMemberTypeId in p_CommitteeMemberType table.</param>
    Public Overloads Shared Sub Insert( _
     ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
     ByVal transaction As DbTransaction, _
     ByRef CommitteeMemberTypeId As Int32)

        Insert( _
            p_committeemembertype, _
            transaction, _
            String.Empty, _
            CommitteeMemberTypeId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    Public Overloads Shared Sub Insert( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
       ByVal transaction As DbTransaction, _
       ByVal connectionStringName As String)

        Insert( _
            p_committeemembertype, _
            transaction, _
            connectionStringName, _
            Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    Public Overloads Shared Sub Insert( _
     ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
     ByVal transaction As DbTransaction)

        Insert( _
            p_committeemembertype, _
            transaction, _
            String.Empty, _
            Nothing)

    End Sub


    ''' <summary>
    ''' Inserts a record into the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be inserted as a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <param name="CommitteeMemberTypeId">Value of CommitteeMemberTypeId in p_CommitteeMemberType table.</param>
    Public Overloads Shared Sub Insert( _
     ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
     ByVal transaction As DbTransaction, _
     ByVal connectionStringName As String, _
     ByRef CommitteeMemberTypeId As Int32)

        Dim database As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand


        Dim sqlCommand As String = String.Empty

        
            Dim colBuilder As New StringBuilder()
            colBuilder.Append("insert into p_CommitteeMemberType(")
            colBuilder.Append("[Code], [Name], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            colBuilder.Append(") values( ")
            colBuilder.AppendFormat("{0}", database.BuildParameterName("Code"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("Name"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("Status"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
            colBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            colBuilder.Append(")")
            colBuilder.Append(" select scope_identity()")

            sqlCommand = colBuilder.ToString()
       

        dbCommand = database.GetSqlStringCommand(sqlCommand)

        Dim parameterValue As Object


        If (Not p_committeemembertype.Code Is Nothing) Then
            parameterValue = p_committeemembertype.Code
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, parameterValue)


        If (Not p_committeemembertype.Name Is Nothing) Then
            parameterValue = p_committeemembertype.Name
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, parameterValue)


        If (Not p_committeemembertype.Remarks Is Nothing) Then
            parameterValue = p_committeemembertype.Remarks
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, parameterValue)


        If (Not p_committeemembertype.Status Is Nothing) Then
            parameterValue = p_committeemembertype.Status
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, parameterValue)


        If (Not p_committeemembertype.CreatedBy Is Nothing) Then
            parameterValue = p_committeemembertype.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)


        If (Not p_committeemembertype.CreatedOn Is Nothing AndAlso p_committeemembertype.CreatedOn.Value <> DateTime.MinValue) Then
            parameterValue = p_committeemembertype.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)


        If (Not p_committeemembertype.LastModifiedBy Is Nothing) Then
            parameterValue = p_committeemembertype.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)


        If (Not p_committeemembertype.LastModifiedOn Is Nothing AndAlso p_committeemembertype.LastModifiedOn.Value <> DateTime.MinValue) Then
            parameterValue = p_committeemembertype.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If

        database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)


        Try
            If (transaction Is Nothing) Then
                CommitteeMemberTypeId = CInt(database.ExecuteScalar(dbCommand))
            Else
                CommitteeMemberTypeId = CInt(database.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub


#End Region


#Region "Update Overloads"


	''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType) As Integer

        Return Update( _
            p_committeemembertype, _
            Nothing, _
            Nothing, _
        String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
        ByVal transaction As DbTransaction) As Integer

        Return Update( _
            p_committeemembertype, _
            Nothing, _
            transaction, _
            String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
        ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String) As Integer

        Return Update( _
            p_committeemembertype, _
            Nothing, _
            transaction, _
            connectionStringName)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
       ByVal criteria As String) As Integer

        Return Update( _
            p_committeemembertype, _
            criteria, _
            Nothing, _
            String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
        ByVal criteria As String, _
        ByVal connectionStringName As String) As Integer

        Return Update( _
            p_committeemembertype, _
            criteria, _
            Nothing, _
            connectionStringName)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
       ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
       ByVal criteria As String, _
       ByVal transaction As DbTransaction) As Integer

        Return Update( _
            p_committeemembertype, _
            criteria, _
            transaction, _
            String.Empty)

    End Function


    ''' <summary>
    ''' Updates a record in the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object used to update a record in the p_CommitteeMemberType table.</param>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Update( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
        ByVal criteria As String, _
        ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String) As Integer

        Dim database As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As Common.DbCommand

        ' Create the SQL UPDATE statement.
        Dim colBuilder As New StringBuilder()

        If (Not p_committeemembertype.Code Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("Code = {0}", database.BuildParameterName("Code"))
        End If

        If (Not p_committeemembertype.Name Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("Name = {0}", database.BuildParameterName("Name"))
        End If

        If (Not p_committeemembertype.Remarks Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
        End If

        If (Not p_committeemembertype.Status Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("Status = {0}", database.BuildParameterName("Status"))
        End If

        If (Not p_committeemembertype.CreatedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If

        If (Not p_committeemembertype.CreatedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        If (Not p_committeemembertype.LastModifiedBy Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
        End If

        If (Not p_committeemembertype.LastModifiedOn Is Nothing) Then
            If (Not String.IsNullOrEmpty(colBuilder.ToString())) Then
                colBuilder.Append(", ")
            End If

            colBuilder.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
        End If

        If colBuilder.Length = 0 Then
            Return 0
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            colBuilder.AppendFormat("  where  CommitteeMemberTypeId = {0}", database.BuildParameterName("CommitteeMemberTypeId"))
        Else
            colBuilder.AppendFormat(" where {0}", criteria)
        End If

        colBuilder.Insert(0, "update p_CommitteeMemberType set ")

        dbCommand = database.GetSqlStringCommand(colBuilder.ToString())

        If (Not p_committeemembertype.Code Is Nothing) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Code"), DbType.String, p_committeemembertype.Code)
        End If

        If (Not p_committeemembertype.Name Is Nothing) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Name"), DbType.String, p_committeemembertype.Name)
        End If

        If (Not p_committeemembertype.Remarks Is Nothing) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("Remarks"), DbType.String, p_committeemembertype.Remarks)
        End If

        If (Not p_committeemembertype.Status Is Nothing) Then
            If (p_committeemembertype.Status.Value = Int32.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("Status"), DbType.Int32, p_committeemembertype.Status)
            End If
        End If

        If (Not p_committeemembertype.CreatedBy Is Nothing) Then
            If (p_committeemembertype.CreatedBy.Value = Int32.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, p_committeemembertype.CreatedBy)
            End If
        End If

        If (Not p_committeemembertype.CreatedOn Is Nothing) Then
            If (p_committeemembertype.CreatedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, p_committeemembertype.CreatedOn)
            End If
        End If

        If (Not p_committeemembertype.LastModifiedBy Is Nothing) Then
            If (p_committeemembertype.LastModifiedBy.Value = Int32.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, p_committeemembertype.LastModifiedBy)
            End If
        End If

        If (Not p_committeemembertype.LastModifiedOn Is Nothing) Then
            If (p_committeemembertype.LastModifiedOn.Value = DateTime.MinValue) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_committeemembertype.LastModifiedOn)
            End If
        End If

        If (String.IsNullOrEmpty(criteria)) Then
            'Primary Key 
            database.AddInParameter(dbCommand, database.BuildParameterName("CommitteeMemberTypeId"), DbType.Int32, p_committeemembertype.CommitteeMemberTypeId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


#End Region


#Region "Delete Overloads"


	''' <summary>
    ''' Deletes a record from the p_CommitteeMemberType table by its primary key.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to delete from p_CommitteeMemberType table is represented by its Key fields.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType) As Integer
               
        Return Delete( _
            p_committeemembertype, _
            Nothing, _
            Nothing, _
        String.Empty)

    End Function


    ''' <summary>
    ''' Deletes a record from the p_CommitteeMemberType table by its primary key.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to delete from p_CommitteeMemberType table is represented by its Key fields.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
         ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
         ByVal transaction As DbTransaction _
     ) As Integer


        Return Delete( _
            p_committeemembertype, _
            Nothing, _
            transaction, _
        String.Empty)

    End Function


    ''' <summary>
    ''' Deletes a record from the p_CommitteeMemberType table by its primary key.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to delete from p_CommitteeMemberType table is represented by its Key fields.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
         ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
         ByVal transaction As DbTransaction, _
         ByVal connectionStringName As String) As Integer


        Return Delete( _
            p_committeemembertype, _
            Nothing, _
            transaction, _
            connectionStringName)

    End Function


    ''' <summary>
    ''' Deletes records from the p_CommitteeMemberType table by criteria.
    ''' </summary>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
         ByVal criteria As String _
     ) As Integer


        Return Delete( _
            Nothing, _
            criteria, _
            Nothing, _
        String.Empty)

    End Function


    ''' <summary>
    ''' Deletes records from the p_CommitteeMemberType table by criteria.
    ''' </summary>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
         ByVal criteria As String, _
         ByVal connectionStringName As String) As Integer


        Return Delete( _
            Nothing, _
            criteria, _
            Nothing, _
            connectionStringName)

    End Function


    ''' <summary>
    ''' Deletes records from the p_CommitteeMemberType table by criteria.
    ''' </summary>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
         ByVal criteria As String, _
         ByVal transaction As DbTransaction) As Integer


        Return Delete( _
            Nothing, _
            criteria, _
            transaction, _
        String.Empty)

    End Function


    ''' <summary>
    ''' Deletes records from the p_CommitteeMemberType table by primary key or criteria.
    ''' </summary>
    ''' <param name="p_committeemembertype">The entity object to be deleted from the p_CommitteeMemberType table represented by its Key fields.</param>
    ''' <param name="criteria">A string value containing where criteria.</param>
    ''' <param name="transaction">A Transaction object.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>An integer value indicating the number of rows affected.</returns>
    Public Overloads Shared Function Delete( _
        ByVal p_committeemembertype As Model.p_CommitteeMemberType, _
        ByVal criteria As String, _
        ByVal transaction As DbTransaction, _
        ByVal connectionStringName As String) As Integer

        Dim database As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sqlCommand As String

		
		Dim colBuilder As New StringBuilder()
			
		colBuilder.AppendFormat("delete from p_CommitteeMemberType")
		
		If (String.IsNullOrEmpty(criteria)) Then
            colBuilder.AppendFormat(" where CommitteeMemberTypeId =  {0}", database.BuildParameterName("CommitteeMemberTypeId"))
        Else
            colBuilder.AppendFormat(" where {0}", criteria)
        End If
				
		sqlCommand = colBuilder.ToString()
		
     	
        Dim dbCommand As DbCommand = database.GetSqlStringCommand(sqlCommand)
        If (String.IsNullOrEmpty(criteria)) Then
           database.AddInParameter(dbCommand, database.BuildParameterName("CommitteeMemberTypeId"), DbType.Int32, p_committeemembertype.CommitteeMemberTypeId)
        End If

        Try
            If (transaction Is Nothing) Then
                Return database.ExecuteNonQuery(dbCommand)
            Else
                Return database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


#End Region


#Region "Retrieve Methods"

    ''' <summary>
    ''' Retrieves records from the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="criteria">A String value containing where criteria.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>A collection of p_CommitteeMemberType objects.</returns>
    Public Overloads Shared Function Retrieve( _
    ByVal criteria As String, _
    ByVal connectionStringName As String _
    ) As List(Of p_CommitteeMemberType)

        Dim sqlCommand As String = "select * from p_CommitteeMemberType"

        If (Not String.IsNullOrEmpty(criteria)) Then
            sqlCommand &= " where " & criteria
        End If

        Dim commandType As CommandType = CommandType.Text
        Dim database As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = CType(database.ExecuteReader(commandType, sqlCommand), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If ((Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed)) Then
                dataReader.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Retrieves all records from the p_CommitteeMemberType table.
    ''' </summary>
    ''' <returns>A collection of p_CommitteeMemberType objects.</returns>
    Public Overloads Shared Function Retrieve() _
      As List(Of p_CommitteeMemberType)

        Return Retrieve( _
            String.Empty, _
            String.Empty)

    End Function


    ''' <summary>
    ''' Retrieves records from the p_CommitteeMemberType table.
    ''' </summary>
    ''' <param name="criteria">A String value containing where criteria.</param>
    ''' <returns>A collection of p_CommitteeMemberType objects.</returns>
    Public Overloads Shared Function Retrieve( _
    ByVal criteria As String _
    ) As List(Of p_CommitteeMemberType)

        Return Retrieve( _
            criteria, _
            String.Empty)

    End Function


    ''' <summary>
    ''' Retrieves a record from the p_CommitteeMemberType table by its primary key.
    ''' </summary>
    ''' <param name="committeemembertypeid">Primary Key Field.</param>
    ''' <param name="connectionStringName">A ConnectionStringName used to connect to the DB.</param>
    ''' <returns>A p_CommitteeMemberType object.</returns>
    Public Overloads Shared Function RetrieveByKey( _
        ByVal committeemembertypeid As Int32, _
        ByVal connectionStringName As String) As p_CommitteeMemberType

        Dim committeemembertype As List(Of p_CommitteeMemberType)
        committeemembertype = Retrieve( _
            String.Format("CommitteeMemberTypeId = {0}", _
            committeemembertypeid), _
        connectionStringName)

        If (committeemembertype.Count = 0) Then
            Return Nothing
        Else
            Return committeemembertype(0)
        End If

    End Function


    ''' <summary>
    ''' Retrieves a record from the p_CommitteeMemberType table by its primary key.
    ''' </summary>
    ''' <param name="committeemembertypeid">Primary Key Field.</param>
    ''' <returns>A p_CommitteeMemberType object.</returns>
    Public Overloads Shared Function RetrieveByKey( _
        ByVal committeemembertypeid As Int32) As p_CommitteeMemberType

        Return RetrieveByKey( _
            committeemembertypeid, _
        String.Empty)

    End Function


#End Region


#Region "Other Functions"


    ''' <summary>
    ''' Fetch the List of objects from the DataReader.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CommitteeMemberType)

        Dim committeemembertypeList As New List(Of p_CommitteeMemberType)

        While dataReader.Read()
            Dim p_committeemembertype As New p_CommitteeMemberType()

            If (Not IsDBNull(dataReader("CommitteeMemberTypeId"))) Then
                p_committeemembertype.CommitteeMemberTypeId = CInt(dataReader("CommitteeMemberTypeId"))
            End If

            If (Not IsDBNull(dataReader("Code"))) Then
                p_committeemembertype.Code = CStr(dataReader("Code"))
            End If

            If (Not IsDBNull(dataReader("Name"))) Then
                p_committeemembertype.Name = CStr(dataReader("Name"))
            End If

            If (Not IsDBNull(dataReader("Remarks"))) Then
                p_committeemembertype.Remarks = CStr(dataReader("Remarks"))
            End If

            If (Not IsDBNull(dataReader("Status"))) Then
                p_committeemembertype.Status = CInt(dataReader("Status"))
            End If

            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                p_committeemembertype.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                p_committeemembertype.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                p_committeemembertype.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                p_committeemembertype.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If


            committeemembertypeList.Add(p_committeemembertype)

        End While

        Return committeemembertypeList

    End Function

    ''' <summary>
    ''' Creates the List of objects from the DataTable.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CommitteeMemberType)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim p_committeemembertypeList As New List(Of p_CommitteeMemberType)
        Dim p_committeemembertype As p_CommitteeMemberType = New p_CommitteeMemberType()

        Dim properties() As System.Reflection.PropertyInfo = p_committeemembertype.GetType().GetProperties()
        Dim dRow As DataRow

        For i As Integer = 0 To dt.Rows.Count - 1
            dRow = dt.Rows(i)
            p_committeemembertype = New p_CommitteeMemberType()

            For Each pInfo As System.Reflection.PropertyInfo In properties

                If dRow(pInfo.Name) Is DBNull.Value Then
                    pInfo.SetValue(p_committeemembertype, Nothing, Nothing)
                Else
                    pInfo.SetValue(p_committeemembertype, dRow(pInfo.Name), Nothing)
                End If
            Next

            p_committeemembertypeList.Add(p_committeemembertype)

        Next

        p_committeemembertype = Nothing
        properties = Nothing

        Return p_committeemembertypeList

    End Function


    ''' <summary>
    ''' Creates the DataTable from the List of objects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_committeemembertypeList As List(Of p_CommitteeMemberType)) As DataTable

        If p_committeemembertypeList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As System.Reflection.PropertyInfo = p_committeemembertypeList(0).GetType().GetProperties()

        Dim dt As New DataTable()
        For c As Integer = 0 To properties.Length - 1
            If (properties(c).PropertyType.IsGenericType) Then
                dt.Columns.Add(New DataColumn(properties(c).Name, [Type].GetType(properties(c).PropertyType.ToString().Substring(properties(c).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(properties(c).Name, properties(c).PropertyType))
            End If
        Next

        Dim p_committeemembertype As p_CommitteeMemberType
        Dim row As DataRow

        Dim count As Integer = 0
        Do While (count < p_committeemembertypeList.Count)

            p_committeemembertype = p_committeemembertypeList(count)

            row = dt.NewRow()

            For Each pInfo As System.Reflection.PropertyInfo In properties
                If pInfo.GetValue(p_committeemembertype, Nothing) Is Nothing Then
                    row(pInfo.Name) = DBNull.Value
                Else
                    row(pInfo.Name) = pInfo.GetValue(p_committeemembertype, Nothing)
                End If
            Next

            dt.Rows.Add(row)

            count += 1
        Loop

        row = Nothing
        properties = Nothing

        Return dt

    End Function


#End Region

End Class

End Namespace
