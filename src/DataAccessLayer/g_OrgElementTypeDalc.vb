Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent

Namespace DataAccessLayer

''' <summary>
''' Stateless data access for g_OrgElementType with only shared methods; each call resolves its own
''' Database. Without a transaction the command's connection is closed here when the call ends; with
''' a transaction the connection belongs to the caller and is left open.
''' </summary>
Public Class g_OrgElementTypeDalc

#Region "G_ ElementTypeBLC.vb Insert Methods"
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType)
		' Receives the new key only because the full overload needs a ByRef variable; the value is
		' discarded.
		Dim OrgElementTypeId As Integer = 0
		Insert(g_orgelementtype, Nothing, String.Empty, OrgElementTypeId)
	End Sub
		''' <summary>
		''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database.
		''' </summary>
		''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
		''' <param name="connectionStringName">The connection that you want to use.</param>
		Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal connectionStringName As String)
		Dim OrgElementTypeId As Integer = 0
		Insert(g_orgelementtype, Nothing, connectionStringName, OrgElementTypeId)
	End Sub
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database and fills OrgElementTypeId.
	'''  </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	''' <param name="OrgElementTypeId">Integer that holds the OrgElementTypeId value.</param>
	Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByRef OrgElementTypeId As Integer)
		Insert(g_orgelementtype, Nothing, String.Empty, OrgElementTypeId)
	End Sub
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database and fills OrgElementTypeId.
	'''  </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	''' <param name="OrgElementTypeId">Integer that holds the OrgElementTypeId value.</param>
	Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal connectionStringName As String, ByRef OrgElementTypeId As Integer)
		Insert(g_orgelementtype, Nothing, connectionStringName, OrgElementTypeId)
	End Sub
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	''' <param name="OrgElementTypeId">Integer that holds the OrgElementTypeId value.</param>
	''' <param name="transaction">The transaction context that you want the insert to execute in.</param>
	Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction, ByRef OrgElementTypeId As Integer)
		Insert(g_orgelementtype, transaction, String.Empty, OrgElementTypeId)
	End Sub
		''' <summary>
		''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database.
		''' </summary>
		''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
		''' <param name="transaction">The transaction context that you want the insert to execute in.</param>
		''' <param name="connectionStringName">The connection that you want to use.</param>
		Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim OrgElementTypeId As Integer = 0
		Insert(g_orgelementtype, transaction, connectionStringName, OrgElementTypeId)
	End Sub
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	''' <param name="transaction">The transaction context that you want the insert to execute in.</param>
	 Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction)
		Dim OrgElementTypeId As Integer = 0
		Insert(g_orgelementtype, transaction, String.Empty, OrgElementTypeId)
	End Sub
	''' <summary>
	''' Inserts a Pelravia.Bank.Model.g_OrgElementType object into the database and fills OrgElementTypeId.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to insert.</param>
	''' <param name="transaction">The transaction context that you want the insert to execute in.</param>
	''' <param name="OrgElementTypeId">Integer that holds the OrgElementTypeId value.</param>
    Public Shared Sub Insert(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef OrgElementTypeId As Integer)
		Dim db As Database
		' A Nothing or empty connection name falls back to ConfigManager.ConnectionStringName;
		' this rule is the same in every method below.
		If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


		Dim cmd As DbCommand
		Dim sqlCommand As New StringBuilder()

		sqlCommand.Append("insert into g_OrgElementType(")
		' OrgElementTypeId is left out because it is an identity column and the database assigns
		' it.
		sqlCommand.Append("[Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
		' BuildParameterName adds the provider's prefix, for example "Name" becomes "@Name" for
		' SQL Server, and must match the names given to AddInParameter below.
		sqlCommand.AppendFormat("{0}", db.BuildParameterName("Name"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand.Append(")")
		' scope_identity returns the identity made by this insert in this scope, so ExecuteScalar
		' yields the new key even if a trigger inserts into another identity table.
		sqlCommand.Append(" select scope_identity()")

		cmd = db.GetSqlStringCommand(sqlCommand.ToString())

		Dim paramValue As Object

	'Name
	paramValue = If(g_orgelementtype.Name IsNot Nothing, g_orgelementtype.Name, Convert.DBNull)
	' A Nothing property or DateTime.MinValue is sent as DBNull, and Integer.MinValue is sent as
	' an ordinary value.
	db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, paramValue)


	'CreatedBy
	paramValue = If(g_orgelementtype.CreatedBy IsNot Nothing, g_orgelementtype.CreatedBy, Convert.DBNull)
	db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)


	'CreatedOn
	paramValue = If(g_orgelementtype.CreatedOn IsNot Nothing AndAlso g_orgelementtype.CreatedOn.Value <> DateTime.MinValue, g_orgelementtype.CreatedOn, Convert.DBNull)
	db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)


	'LastModifiedBy
	paramValue = If(g_orgelementtype.LastModifiedBy IsNot Nothing, g_orgelementtype.LastModifiedBy, Convert.DBNull)
	db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)


	'LastModifiedOn
	paramValue = If(g_orgelementtype.LastModifiedOn IsNot Nothing AndAlso g_orgelementtype.LastModifiedOn.Value <> DateTime.MinValue, g_orgelementtype.LastModifiedOn, Convert.DBNull)
	db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

	 Try
			If transaction Is Nothing Then
				' scope_identity returns a numeric value, which CInt converts to Integer; if the
				' insert fails, the exception leaves OrgElementTypeId with the value it had on
				' entry.
				OrgElementTypeId = CInt(db.ExecuteScalar(cmd))
			Else
				OrgElementTypeId = CInt(db.ExecuteScalar(cmd, transaction))
			End If

		Catch ex As Exception
			Throw ex

		Finally

        ' Only a connection this method opened is closed; inside a transaction, closing it would
        ' end the caller's unit of work.
        If transaction Is Nothing Then

            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End If
	End Try


	End Sub

#End Region

#Region "G_ ElementTypeBLC.vb Update Methods"
	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database, using the default database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType) As Integer
		' Nothing criteria means the row is matched by the record's OrgElementTypeId.
		Return Update(g_orgelementtype, Nothing, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database, using the given transaction context.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
	''' <param name="transaction">The transaction context that you want the update to execute in.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction) As Integer
		Return Update(g_orgelementtype, Nothing, transaction, String.Empty)
	End Function
	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database, using the given database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
	''' <param name="transaction">The transaction context that you want the update to execute in.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(g_orgelementtype, Nothing, transaction, connectionStringName)
    End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
    ''' <param name="criteria">The criteria to apply to the update.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal criteria As String) As Integer
		Return Update(g_orgelementtype, criteria, Nothing, String.Empty)
	End Function
	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
	''' <param name="criteria">The criteria to apply to the update.</param>
	''' <param name="connectionStringName">The connection string that you want to use.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(g_orgelementtype, criteria, Nothing, connectionStringName)
    End Function
	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database, using the given transaction context.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
	''' <param name="criteria">The criteria to apply to the update.</param>
	''' <param name="transaction">The transaction context that you want the update to execute in.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Return Update(g_orgelementtype, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a Pelravia.Bank.Model.g_OrgElementType object in the database, using the given transaction context and database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to update.</param>
	''' <param name="criteria">The criteria to apply to the update.</param>
	''' <param name="transaction">The transaction context that you want the update to execute in.</param>
	''' <param name="connectionStringName">The connection string that you want to use.</param>
    Public Shared Function Update(ByVal g_orgelementtype As g_OrgElementType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


		Dim cmd As DbCommand
		
		Dim sqlCommand As New StringBuilder()

		'Name
		If g_orgelementtype.Name IsNot Nothing Then
			' A comma goes only before the second and later assignments; this check works because
			' the statement prefix is added afterwards.
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
		End If

		'CreatedBy
		If g_orgelementtype.CreatedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If

		'CreatedOn
		If g_orgelementtype.CreatedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If

		'LastModifiedBy
		If g_orgelementtype.LastModifiedBy IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If

		'LastModifiedOn
		If g_orgelementtype.LastModifiedOn IsNot Nothing Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

    If sqlCommand.Length = 0 Then
        Return 0
    End If

    ' Given criteria, the text is placed after "where" verbatim and must be a complete SQL
    ' condition; the key parameter is then neither referenced nor added.
    If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  OrgElementTypeId = {0}", db.BuildParameterName("OrgElementTypeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted last so the emptiness checks above see only the
        ' assignment list and the first assignment gets no leading comma.
        sqlCommand.Insert(0, "update g_OrgElementType set ")

        cmd = db.GetSqlStringCommand(sqlCommand.ToString())

		'Name
		If g_orgelementtype.Name IsNot Nothing Then
			db.AddInParameter(cmd, db.BuildParameterName("Name"), DbType.String, g_orgelementtype.Name)
		End If

		'CreatedBy
		If g_orgelementtype.CreatedBy IsNot Nothing Then
			' Integer.MinValue means clear the column to NULL, while Nothing means leave it
			' unchanged; Name has no such marker, so an update cannot set it to NULL.
			If g_orgelementtype.CreatedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_orgelementtype.CreatedBy)
			End If
		End If

		'CreatedOn
		If g_orgelementtype.CreatedOn IsNot Nothing Then
			' DateTime.MinValue plays the same role for dates: it is written as NULL.
			If g_orgelementtype.CreatedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_orgelementtype.CreatedOn)
			End If
		End If

		'LastModifiedBy
		If g_orgelementtype.LastModifiedBy IsNot Nothing Then
			If g_orgelementtype.LastModifiedBy = Integer.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_orgelementtype.LastModifiedBy)
			End If
		End If

		'LastModifiedOn
		If g_orgelementtype.LastModifiedOn IsNot Nothing Then
			If g_orgelementtype.LastModifiedOn = DateTime.MinValue Then
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_orgelementtype.LastModifiedOn)
			End If
		End If

    If String.IsNullOrEmpty(criteria) Then
            ' With no criteria, the record must carry its OrgElementTypeId because it is the only
            ' thing that selects the row.
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementTypeId"), DbType.Int32, g_orgelementtype.OrgElementTypeId)
        End If

        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex

        Finally

            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If
            End If
        End Try

        ' The number of rows changed: 0 when nothing matched, and possibly several when criteria
        ' match more than one row.
        Return affectedRows

    End Function

#End Region

#Region "G_ ElementTypeBLC.vb Delete Methods"
	''' <summary>
	''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database.
	''' </summary>
	''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to delete.</param>
    Public Shared Function Delete(ByVal g_orgelementtype As g_OrgElementType) As Integer
        Return Delete(g_orgelementtype, Nothing, Nothing, String.Empty)
    End Function
		''' <summary>
		''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database, using the given transaction.
		''' </summary>
        ''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to delete.</param>
        ''' <param name="transaction">The transaction context to use.</param>
        Public Shared Function Delete(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction) As Integer
        Return Delete(g_orgelementtype, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database, using the given transaction.
    ''' </summary>
    ''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to delete.</param>
    ''' <param name="transaction">The transaction context to use.</param>
    ''' <param name="connectionStringName">The connection string that you want to use.</param>
    Public Shared Function Delete(ByVal g_orgelementtype As g_OrgElementType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(g_orgelementtype, Nothing, transaction, connectionStringName)
    End Function
	''' <summary>
	''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database.
	''' </summary>
    ''' <param name="criteria">The criteria to apply to the update.</param>
    Public Shared Function Delete(ByVal criteria As String) As Integer
		' No record is passed here, so criteria must not be empty; the key branch of the full
		' overload reads OrgElementTypeId from the record.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database.
    ''' </summary>
    ''' <param name="criteria">The criteria to apply to the update.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
		''' <summary>
		''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database, using the given transaction.
		''' </summary>
        ''' <param name="criteria">The criteria to apply to the update.</param>
        ''' <param name="transaction">The transaction context to use.</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
		''' <summary>
		''' Deletes a Pelravia.Bank.Model.g_OrgElementType object from the database.
		''' </summary>
        ''' <param name="g_orgelementtype">The Pelravia.Bank.Model.g_OrgElementType object to delete.</param>
        ''' <param name="criteria">The criteria to apply to the update.</param>
        ''' <param name="transaction">The transaction context to use.</param>
        ''' <param name="connectionStringName">The connection string that you want to use.</param>
		Public Shared Function Delete(ByVal g_orgelementtype As g_OrgElementType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database 
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim cmd As DbCommand

        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from g_OrgElementType")
		
        ' Same rule as Update: empty criteria deletes the one row whose key is on the record,
        ' otherwise every row matching the criteria text is deleted.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where OrgElementTypeId =  {0}", db.BuildParameterName("OrgElementTypeId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

		cmd = db.GetSqlStringCommand(sqlCommand.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("OrgElementTypeId"), DbType.Int32, g_orgelementtype.OrgElementTypeId)
		End If

		Dim affectedRows As Integer

		Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex

        Finally

            If transaction Is Nothing Then

                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                    cmd.Connection.Close()

                End If
            End If
        End Try

        Return affectedRows

    End Function

#End Region

#Region "G_ ElementTypeBLC.vb Retrieve Methods"
	''' <summary>
	''' Retrieves a list of Pelravia.Bank.Model.g_OrgElementType objects based on the given criteria.
	''' </summary>
	''' <param name="criteria">The criteria for the retrieval.</param>
	''' <param name="connectionStringName">The connection that you want to use.</param>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_OrgElementType)
		' Empty criteria returns every row. BuildList reads columns by name, so the order of
		' columns that "select *" returns does not matter.
		Dim sqlCommand As String = "select * from g_OrgElementType"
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
			' The Finally block runs after BuildList has read every row, so the list is complete
			' before the reader is closed.
			Return BuildList(dataReader)
		Catch ex As Exception
			Throw ex
		Finally
			' No command object is kept here, so closing the reader is the only cleanup this
			' method does; it is skipped when ExecuteReader failed and the reader is still
			' Nothing.
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try

	End Function
	''' <summary>
	''' Retrieves a list of Pelravia.Bank.Model.g_OrgElementType objects.
	''' </summary>
    Public Shared Function Retrieve() As List(Of g_OrgElementType)
		Return Retrieve(String.Empty, String.Empty)
	End Function
	''' <summary>
	''' Retrieves a list of Pelravia.Bank.Model.g_OrgElementType objects based on the given criteria and transaction context.
	''' </summary>
	''' <param name="criteria">The criteria for the retrieval.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_OrgElementType)
		Return Retrieve(criteria, String.Empty)
	End Function
	''' <summary>
	''' Retrieves an instance of the Pelravia.Bank.Model.g_OrgElementType class based on its primary key.
	''' </summary>
    Public Shared Function RetrieveByKey(ByVal orgelementtypeid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.g_OrgElementType
        ' The key is formatted into the criteria as integer text, for example 7 gives
        ' "OrgElementTypeId = 7"; Nothing is returned when no row matches, and the first row is
        ' returned otherwise.
        Dim collection As List(Of Pelravia.Bank.Model.g_OrgElementType) = Retrieve(String.Format("OrgElementTypeId = {0}", orgelementtypeid), connectionStringName)
        If collection.Count = 0 Then
            Return Nothing
        End If
        Return collection.Item(0)
    End Function
	''' <summary>
	''' Retrieves an instance of the Pelravia.Bank.Model.g_OrgElementType class based on its primary key.
	''' </summary>
    Public Shared Function RetrieveByKey(ByVal orgelementtypeid As Integer) As Pelravia.Bank.Model.g_OrgElementType
        Return RetrieveByKey(orgelementtypeid, String.Empty)
    End Function

#Region "Private Method"

    ''' <summary>
    ''' Every one of the six columns must be present in the reader; a NULL column leaves the
    ''' property Nothing, as the constructor set it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_OrgElementType)
        Dim result As New List(Of g_OrgElementType)()
        Dim g_OrgElementType As g_OrgElementType

        While dataReader.Read()
            g_OrgElementType = New g_OrgElementType()
 
		If Not IsDBNull(dataReader("OrgElementTypeId")) Then
			g_OrgElementType.OrgElementTypeId = CInt(dataReader("OrgElementTypeId"))
		End If

 
		If Not IsDBNull(dataReader("Name")) Then
			g_OrgElementType.Name = CStr(dataReader("Name"))
		End If

 
		If Not IsDBNull(dataReader("CreatedBy")) Then
			g_OrgElementType.CreatedBy = CInt(dataReader("CreatedBy"))
		End If

 
		If Not IsDBNull(dataReader("CreatedOn")) Then
			g_OrgElementType.CreatedOn = CDate(dataReader("CreatedOn"))
		End If

 
		If Not IsDBNull(dataReader("LastModifiedBy")) Then
			g_OrgElementType.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
		End If

 
		If Not IsDBNull(dataReader("LastModifiedOn")) Then
			g_OrgElementType.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
		End If

            result.Add(g_OrgElementType)
        End While

        Return result

    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows. Every public property needs
    ''' a column of the same name, and values are assigned by reflection without conversion, so
    ''' column types must match the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_OrgElementType)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim dr As DataRow
        Dim listofg_ElementTypeBLC As New List(Of Pelravia.Bank.Model.g_OrgElementType)()
        ' This instance only supplies the property list; each row gets a new one.
        Dim g_OrgElementType As New Pelravia.Bank.Model.g_OrgElementType()
        Dim properties As PropertyInfo() = g_OrgElementType.[GetType]().GetProperties()
        For iCounter As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(iCounter)
            g_OrgElementType = New Pelravia.Bank.Model.g_OrgElementType()
            ' Look through each property in the collectio and specify its value
            For Each [property] As PropertyInfo In properties
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(g_OrgElementType, Nothing, Nothing)
                Else
                    [property].SetValue(g_OrgElementType, dr([property].Name), Nothing)
                End If
            Next
            listofg_ElementTypeBLC.Add(g_OrgElementType)
        Next

        g_OrgElementType = Nothing
        properties = Nothing
        Return listofg_ElementTypeBLC

    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. Columns come from the runtime type of the first item, so
    ''' every item is read with that type's properties.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_orgelementtypeList As List(Of Pelravia.Bank.Model.g_OrgElementType)) As DataTable

        If g_orgelementtypeList.Count = 0 Then
            Return Nothing
        End If

        Dim g_OrgElementType As Pelravia.Bank.Model.g_OrgElementType = Nothing
        Dim properties As PropertyInfo() = g_orgelementtypeList(0).[GetType]().GetProperties()
        Dim table As New DataTable()
        For iCounter As Integer = 0 To properties.Length - 1
            Dim [property] As PropertyInfo = properties(iCounter)
            If [property].PropertyType.IsGenericType Then
                ' DataColumn does not accept Nullable types, so the underlying type name is cut
                ' from the type's text. Example: "System.Nullable`1[System.Int32]" gives
                ' "System.Int32".
                table.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        Dim row As DataRow = Nothing
        For iCounter As Integer = 0 To g_orgelementtypeList.Count - 1
            g_OrgElementType = g_orgelementtypeList(iCounter)
            row = table.NewRow()
            For Each [property] As PropertyInfo In properties

                ' Nothing is stored as DBNull because a DataRow marks missing values with DBNull
                ' rather than Nothing.
                If [property].GetValue(g_OrgElementType, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(g_OrgElementType, Nothing)
                End If

            Next

            table.Rows.Add(row)
        Next
        row = Nothing
        properties = Nothing
        Return table

    End Function

    #End Region

#End Region

End Class

End Namespace
