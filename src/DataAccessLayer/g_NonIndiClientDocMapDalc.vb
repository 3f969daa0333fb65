Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the g_NonIndiClientDocMap table, mapping each row to a
''' g_NonIndiClientDocMap object and converting lists of those objects to and from a DataTable.
''' Every Insert, Update and Delete overload forwards to one full overload for that operation, which
''' takes the object, an optional raw criteria string, an optional DbTransaction and an optional
''' connection string name; an empty name falls back to ConfigManager.ConnectionStringName. With no
''' transaction, each full overload closes the command's connection when it finishes; with a
''' transaction, the caller's connection is left open. Retrieve runs a select and hands the reader
''' to BuildList, which fills one object per row.
''' </summary>
Public Class g_NonIndiClientDocMapDalc


#Region "Public Methods"

#Region "Insert Method's"
	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap)

		' The generated id is thrown away by this overload; the local exists only because the full
		' overload takes the id ByRef.
		Dim NonIndiClientDocMapId As Integer = 0
		' A Nothing transaction and an empty connection name make the full overload use the
		' default configured connection and close it afterwards.
		Insert(g_nonindiclientdocmap, Nothing, String.Empty, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal connectionStringName As String)

		Dim NonIndiClientDocMapId As Integer = 0
		Insert(g_nonindiclientdocmap, Nothing, connectionStringName, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="NonIndiClientDocMapId">Id of the newly inserted g_NonIndiClientDocMap</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByRef NonIndiClientDocMapId As Integer)

		' The caller's variable is passed ByRef, so it receives the new identity value once the
		' insert succeeds.
		Insert(g_nonindiclientdocmap, Nothing, String.Empty, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="NonIndiClientDocMapId">Id of the newly inserted g_NonIndiClientDocMap</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal connectionStringName As String, ByRef NonIndiClientDocMapId As Integer)

		Insert(g_nonindiclientdocmap, Nothing, connectionStringName, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="transaction">The instance of the transaction</Param>
	''' <Param name="NonIndiClientDocMapId">Id of the newly inserted g_NonIndiClientDocMap</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction, ByRef NonIndiClientDocMapId As Integer)

		Insert(g_nonindiclientdocmap, transaction, String.Empty, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="transaction">The instance of the transaction</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		Dim NonIndiClientDocMapId As Integer = 0
		Insert(g_nonindiclientdocmap, transaction, connectionStringName, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="transaction">The instance of the transaction</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction)

		Dim NonIndiClientDocMapId As Integer = 0
		Insert(g_nonindiclientdocmap, transaction, String.Empty, NonIndiClientDocMapId)

	End Sub


	''' <summary>
	''' Insert a g_nonindiclientdocmap object into the database.
	''' </summary>
	''' <Param name="g_nonindiclientdocmap">An instance of type g_NonIndiClientDocMap object to be inserted in the database.</Param>
	''' <Param name="transaction">The instance of the transaction</Param>
	''' <Param name="NonIndiClientDocMapId">Id of the newly inserted g_NonIndiClientDocMap</Param>
	Public Shared Sub Insert(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String _
	, ByRef NonIndiClientDocMapId As Integer)

		' An empty or Nothing name selects ConfigManager.ConnectionStringName; any other value
		' must name a configured connection string.
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim val As Object
		Dim query As New StringBuilder
		
		' NonIndiClientDocMapId is left out of the column list because the database generates it.
		' Placeholders come from BuildParameterName, so they carry the provider's parameter prefix
		' and match the names used in AddInParameter below.
		query.Append("insert into g_NonIndiClientDocMap(")
		query.Append("[Clientid], [DocumentTypeId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		query.Append(") values( ")
		query.AppendFormat("{0}", db.BuildParameterName("Clientid"))
		query.AppendFormat(",{0}", db.BuildParameterName("DocumentTypeId"))
		query.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		query.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		query.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		query.Append(")")
		
		'Used when Identity is available
		query.Append(" select scope_identity()")
		
		' The command is a batch: the insert, then select scope_identity(). ExecuteScalar
		' therefore returns the identity created by this insert in this scope, not one created by
		' a trigger or by another session.
		cmd = db.GetSqlStringCommand(query.ToString)

		' A Nothing property is sent as DBNull. Unlike Update, Insert does not treat
		' Int32.MinValue as NULL, so that value is written as it is.
		If (g_nonindiclientdocmap.Clientid IsNot Nothing) Then
			val = g_nonindiclientdocmap.Clientid
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("Clientid"), DbType.Int32, val)
		If (g_nonindiclientdocmap.DocumentTypeId IsNot Nothing) Then
			val = g_nonindiclientdocmap.DocumentTypeId
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), DbType.Int32, val)
		If (g_nonindiclientdocmap.CreatedBy IsNot Nothing) Then
			val = g_nonindiclientdocmap.CreatedBy
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
		' A date that is Nothing, or equal to DateTime.MinValue (the default of an unset Date), is
		' stored as NULL. For example, a CreatedOn left at New Date() is inserted as NULL.
		If (g_nonindiclientdocmap.CreatedOn IsNot Nothing AndAlso g_nonindiclientdocmap.CreatedOn.Value <> DateTime.MinValue) Then
			val = g_nonindiclientdocmap.CreatedOn
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
		If (g_nonindiclientdocmap.LastModifiedBy IsNot Nothing) Then
			val = g_nonindiclientdocmap.LastModifiedBy
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
		If (g_nonindiclientdocmap.LastModifiedOn IsNot Nothing AndAlso g_nonindiclientdocmap.LastModifiedOn.Value <> DateTime.MinValue) Then
			val = g_nonindiclientdocmap.LastModifiedOn
		Else
			val = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

		' CInt converts the numeric value that scope_identity returns into the Integer id.
		Try
			If transaction Is Nothing Then
				NonIndiClientDocMapId = CInt(db.ExecuteScalar(cmd))

			Else
				NonIndiClientDocMapId = CInt(db.ExecuteScalar(cmd, transaction))

			End If
		Catch ex As Exception
			' The exception is passed on to the caller. The Finally block still runs first, so the
			' connection is closed in the no-transaction case.
			Throw ex
		Finally
			' The connection is closed only when there is no transaction, because a transaction's
			' connection belongs to the caller and must stay open for later commands and for
			' commit or rollback. The other checks skip the close when no open connection is
			' attached to the command.
			If transaction Is Nothing AndAlso cmd IsNot Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region "Update Method's"
    ''' <summary>
    ''' Update a g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap) As Integer


        ' A Nothing criteria selects the update-by-key path, so the object's NonIndiClientDocMapId
        ' must identify the row.
        Return Update(g_nonindiclientdocmap, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Update a g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction) As Integer


        Return Update(g_nonindiclientdocmap, Nothing, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Update a g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        ' Ends up on the key path because criteria is Nothing, but inside the caller's transaction
        ' when one is given.
        Return Update(g_nonindiclientdocmap, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a list of g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal criteria As String) As Integer


        ' With criteria, the same SET values are applied to every row the criteria matches, and
        ' NonIndiClientDocMapId is ignored.
        Return Update(g_nonindiclientdocmap, criteria, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' Updates a list of g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal criteria As String, ByVal connectionStringName As String) As Integer


        Return Update(g_nonindiclientdocmap, criteria, Nothing, connectionStringName)

    End Function


    ''' <summary>
    ''' Updates a list of g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer


        Return Update(g_nonindiclientdocmap, criteria, transaction, String.Empty)

    End Function


    ''' <summary>
    ''' Updates a list of g_nonindiclientdocmap object in the database.
    ''' </summary>
    Public Shared Function Update(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        Dim db As Database
        Dim cmd As DbCommand

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The SET list holds only the properties that are not Nothing, so Nothing means "leave
        ' this column unchanged". For example, Clientid = 5 with all other properties Nothing
        ' gives "Clientid = <param>" and nothing else.
        Dim sql As New StringBuilder()
        If g_nonindiclientdocmap.Clientid IsNot Nothing Then
            ' A separator is added only when an assignment is already present, so the list never
            ' starts with a comma.
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("Clientid = {0}", db.BuildParameterName("Clientid"))
        End If
        If g_nonindiclientdocmap.DocumentTypeId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("DocumentTypeId = {0}", db.BuildParameterName("DocumentTypeId"))
        End If
        If g_nonindiclientdocmap.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If g_nonindiclientdocmap.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If g_nonindiclientdocmap.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If g_nonindiclientdocmap.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing there is nothing to set. The method returns 0 without
        ' touching the database, the same result as an update that matched no rows.
        If sql.Length = 0 Then
            Return 0
        End If

        ' An empty criteria adds a WHERE on the key placeholder. Otherwise the criteria text is
        ' appended verbatim, so it must be a valid SQL condition on this table's columns, and it
        ' cannot use parameters because none are added for it.
        If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat("  where  NonIndiClientDocMapId = {0}", db.BuildParameterName("NonIndiClientDocMapId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

        ' The "update ... set" prefix is inserted last because the emptiness check above relies on
        ' sql holding only the SET list.
        sql.Insert(0, "update g_NonIndiClientDocMap set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are added under the same Nothing conditions as the SET list, so each
        ' placeholder has exactly one parameter. Int32.MinValue is the way to write NULL. For
        ' example, Clientid = Int32.MinValue produces "Clientid = <param>" bound to DBNull.
        If g_nonindiclientdocmap.Clientid IsNot Nothing Then
            If g_nonindiclientdocmap.Clientid.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Clientid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Clientid"), DbType.Int32, g_nonindiclientdocmap.Clientid)
            End If
        End If
        If g_nonindiclientdocmap.DocumentTypeId IsNot Nothing Then
            If g_nonindiclientdocmap.DocumentTypeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DocumentTypeId"), DbType.Int32, g_nonindiclientdocmap.DocumentTypeId)
            End If
        End If
        If g_nonindiclientdocmap.CreatedBy IsNot Nothing Then
            If g_nonindiclientdocmap.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_nonindiclientdocmap.CreatedBy)
            End If
        End If
        If g_nonindiclientdocmap.CreatedOn IsNot Nothing Then
            ' For dates, DateTime.MinValue is the NULL marker in the same way that Int32.MinValue
            ' is for integers.
            If g_nonindiclientdocmap.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_nonindiclientdocmap.CreatedOn)
            End If
        End If
        If g_nonindiclientdocmap.LastModifiedBy IsNot Nothing Then
            If g_nonindiclientdocmap.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_nonindiclientdocmap.LastModifiedBy)
            End If
        End If
        If g_nonindiclientdocmap.LastModifiedOn IsNot Nothing Then
            If g_nonindiclientdocmap.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_nonindiclientdocmap.LastModifiedOn)
            End If
        End If
		' The key parameter is added only on the key path, matching the placeholder appended to
		' the WHERE clause earlier.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(cmd, db.BuildParameterName("NonIndiClientDocMapId"), DbType.Int32, g_nonindiclientdocmap.NonIndiClientDocMapId)
		End If

        Try
            If transaction Is Nothing Then
                ' The result is the number of rows the statement affected. On the key path that is
                ' 0 or 1.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd IsNot Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "Delete Method's"
	''' <summary>
	''' Delete a g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap) As Integer


		' A Nothing criteria deletes by key, so the object must not be Nothing and its
		' NonIndiClientDocMapId selects the row.
		Return Delete(g_nonindiclientdocmap, Nothing, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Delete a g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction) As Integer


		Return Delete(g_nonindiclientdocmap, Nothing, transaction, String.Empty)

	End Function


	''' <summary>
	''' Delete a g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal transaction As DbTransaction _
	, ByVal connectionStringName As String) As Integer


		Return Delete(g_nonindiclientdocmap, Nothing, transaction, connectionStringName)

	End Function


	''' <summary>
	''' Deletes a list of g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer


		' The object is Nothing here, so the criteria must be non-empty. An empty criteria would
		' take the key path, and that path reads the key from the object.
		Return Delete(Nothing, criteria, Nothing, String.Empty)

	End Function


	''' <summary>
	''' Deletes a list of g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer


		Return Delete(Nothing, criteria, Nothing, connectionStringName)

	End Function


	''' <summary>
	''' Deletes a list of g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer


		Return Delete(Nothing, criteria, transaction, String.Empty)

	End Function


	''' <summary>
	''' Delete a g_nonindiclientdocmap object from the database.
	''' </summary>
	Public Shared Function Delete(ByVal g_nonindiclientdocmap As g_NonIndiClientDocMap, ByVal criteria As String, ByVal transaction As DbTransaction _
	, ByVal connectionStringName As String) As Integer


		Dim db As Database
		Dim cmd As DbCommand

		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim sql As New StringBuilder()
		sql.AppendFormat("delete from g_NonIndiClientDocMap")
		' An empty criteria limits the delete to one key. A non-empty criteria is appended
		' verbatim and can remove many rows in one statement.
		If String.IsNullOrEmpty(criteria) Then
			sql.AppendFormat(" where NonIndiClientDocMapId =  {0}", db.BuildParameterName("NonIndiClientDocMapId"))
		Else
			sql.AppendFormat(" where {0}", criteria)
		End If

		cmd = db.GetSqlStringCommand(sql.ToString())

		If String.IsNullOrEmpty(criteria) Then
			' This is the only place the object is used, which is why the criteria-only overloads
			' can pass Nothing for it.
			db.AddInParameter(cmd, db.BuildParameterName("NonIndiClientDocMapId"), DbType.Int32, g_nonindiclientdocmap.NonIndiClientDocMapId)
		End If

		Try
			If transaction Is Nothing Then
				' The result is the number of rows deleted.
				Return db.ExecuteNonQuery(cmd)
			Else
				Return db.ExecuteNonQuery(cmd, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If transaction Is Nothing AndAlso cmd IsNot Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
				cmd.Connection.Close()
			End If
		End Try

	End Function

#End Region

#Region "Retrieve Method's"
	''' <summary>
	''' Retrieves a list of g_nonindiclientdocmap objects from the database.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_NonIndiClientDocMap)


		' Criteria is appended as raw SQL after "where". When it is empty, every row of the table
		' is returned.
		Dim sql As String = "select * from g_NonIndiClientDocMap"
		If Not String.IsNullOrEmpty(criteria) Then
			sql &= " where " & criteria
		End If
		Dim db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dataReader As IDataReader = Nothing

        Try
            ' The statement runs outside any transaction, on the connection chosen above.
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws, so a failed read does not leave the
            ' reader open.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try

    End Function


    ''' <summary>
    ''' Retrieves a list of g_nonindiclientdocmap objects from the database.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of g_NonIndiClientDocMap)

        Return Retrieve(String.Empty, String.Empty)

    End Function


    ''' <summary>
    ''' Retrieves a list of g_nonindiclientdocmap objects from the database.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_NonIndiClientDocMap)

        Return Retrieve(criteria, String.Empty)

    End Function


    ''' <summary>
    ''' Retrieves a specific g_NonIndiClientDocMap object from the database.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal nonindiclientdocmapid As Int32, ByVal connectionStringName As String) As g_NonIndiClientDocMap

        ' The key is formatted as an integer literal; for example, 42 gives the criteria
        ' "NonIndiClientDocMapId = 42". The first row is returned, or Nothing when no row matches.
        Dim g_nonindiclientdocmapList As List(Of g_NonIndiClientDocMap) = Retrieve(String.Format("NonIndiClientDocMapId = {0}", nonindiclientdocmapid), connectionStringName)
        If g_nonindiclientdocmapList.Count = 0 Then
            Return Nothing
        Else
            Return g_nonindiclientdocmapList(0)
        End If

    End Function

    ''' <summary>
    ''' Retrieves a specific g_NonIndiClientDocMap object from the database.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal nonindiclientdocmapid As Int32) As g_NonIndiClientDocMap

		Return RetrieveByKey(nonindiclientdocmapid, String.Empty)

    End Function


    ''' <summary>
    ''' Builds a list of g_NonIndiClientDocMap objects from an open data reader.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_NonIndiClientDocMap)

		' Columns are read by name, so the result set must contain all seven columns or Item
		' throws. A DBNull column leaves its property at the default of a new object.
		Dim g_nonindiclientdocmapList As New List(Of g_NonIndiClientDocMap)
		Dim g_nonindiclientdocmap As g_NonIndiClientDocMap
		While dataReader.Read()
            ' A new instance is created for each row, so every list entry is a separate object.
            g_nonindiclientdocmap = New g_NonIndiClientDocMap

			If Not IsDBNull(dataReader.Item("NonIndiClientDocMapId")) Then
				g_nonindiclientdocmap.NonIndiClientDocMapId = CInt(dataReader.Item("NonIndiClientDocMapId"))
			End If
			If Not IsDBNull(dataReader.Item("Clientid")) Then
				g_nonindiclientdocmap.Clientid = CInt(dataReader.Item("Clientid"))
			End If
			If Not IsDBNull(dataReader.Item("DocumentTypeId")) Then
				g_nonindiclientdocmap.DocumentTypeId = CInt(dataReader.Item("DocumentTypeId"))
			End If
			If Not IsDBNull(dataReader.Item("CreatedBy")) Then
				g_nonindiclientdocmap.CreatedBy = CInt(dataReader.Item("CreatedBy"))
			End If
			If Not IsDBNull(dataReader.Item("CreatedOn")) Then
				' CDate turns the column value into a Date before it is assigned to the date
				' property.
				g_nonindiclientdocmap.CreatedOn = CDate(dataReader.Item("CreatedOn"))
			End If
			If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
				g_nonindiclientdocmap.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
			End If
			If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
				g_nonindiclientdocmap.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
			End If

            g_nonindiclientdocmapList.Add(g_nonindiclientdocmap)
        End While

        Return g_nonindiclientdocmapList

    End Function

#End Region

#Region " Convert List Of Objects To Data Table "
    ''' <summary>
    ''' Converts List of Objects to DataTable
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_nonindiclientdocmapList As List(Of g_NonIndiClientDocMap)) As DataTable


        ' An empty list returns Nothing rather than an empty table, so callers must check for
        ' Nothing.
        If g_nonindiclientdocmapList.Count = 0 Then
            Return Nothing
        End If
        Dim properties() As PropertyInfo
        ' Columns are taken from the public properties of the first element's runtime type, and
        ' every element is read with that same property list.
        properties = g_nonindiclientdocmapList(0).GetType().GetProperties()
        Dim dataTable As New DataTable
        Dim i As New Integer
        For i = 0 To properties.Length - 1
            Dim propertyInfo As PropertyInfo = properties(i)
            ' A DataColumn cannot have a Nullable type, so the underlying type is taken from the
            ' type's name. For example, "System.Nullable`1[System.Int32]" is cut from "[" to give
            ' "[System.Int32]", and removing the brackets leaves "System.Int32". Type.GetType is
            ' then called with throwOnError False and ignoreCase True.
            If propertyInfo.PropertyType.IsGenericType = True Then
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, _
                System.Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
            End If
        Next

        i = 0
        Dim dataRow As DataRow
        Dim g_nonindiclientdocmap As g_NonIndiClientDocMap
        While i < g_nonindiclientdocmapList.Count
            g_nonindiclientdocmap = g_nonindiclientdocmapList(i)
            dataRow = dataTable.NewRow
            For j As Integer = 0 To properties.Length - 1
                Dim propertyInfo As PropertyInfo = properties(j)
                ' A property that is Nothing is stored as DBNull, because DataRow uses DBNull for
                ' missing values.
                If propertyInfo.GetValue(g_nonindiclientdocmap, Nothing) Is Nothing Then
                    dataRow(propertyInfo.Name) = DBNull.Value
                Else
                    dataRow(propertyInfo.Name) = propertyInfo.GetValue(g_nonindiclientdocmap, Nothing)
                End If
            Next
            dataTable.Rows.Add(dataRow)
            i += 1
        End While

        ' Clean up variables.
        dataRow = Nothing
        ' The table's columns follow the property order returned by GetProperties.
        properties = Nothing
        Return dataTable

	End Function

#End Region

#End Region

#Region " Convert Data Table To List Of Objects"
	''' <summary>
	''' Converts DataTable to List of Objects
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_NonIndiClientDocMap)

		' An empty table returns Nothing, in the same way that ToDataTable returns Nothing for an
		' empty list.
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim g_nonindiclientdocmapList As New List(Of g_NonIndiClientDocMap)
		Dim g_nonindiclientdocmap As New g_NonIndiClientDocMap
		Dim properties() As PropertyInfo
		' Every property of g_NonIndiClientDocMap needs a column of the same name in dt, or
		' dr(propertyInfo.Name) throws. The instance created on the line before is used only to
		' obtain this property list.
		properties = g_nonindiclientdocmap.GetType().GetProperties()
		Dim i As Integer = 0
		While i < dt.Rows.Count
			Dim dr As DataRow
			dr = dt.Rows(i)
			' A new object is created for each row, so the list does not hold the same reference
			' many times.
			g_nonindiclientdocmap = New g_NonIndiClientDocMap

			For j As Integer = 0 To properties.Length - 1
				Dim propertyInfo As PropertyInfo = properties(j)
				' A DBNull cell sets the property to Nothing, which undoes the Nothing-to-DBNull
				' mapping done in ToDataTable.
				If dr(propertyInfo.Name) Is System.DBNull.Value Then
					propertyInfo.SetValue(g_nonindiclientdocmap, Nothing, Nothing)
				Else
					' The cell value is assigned as it is, so the column's data type must be
					' assignable to the property's type. For example, an Int32 cell can be set on
					' a Nullable(Of Int32) property.
					propertyInfo.SetValue(g_nonindiclientdocmap, dr(propertyInfo.Name), Nothing)
				End If
			Next
			g_nonindiclientdocmapList.Add(g_nonindiclientdocmap)
			i += 1
		End While

		' Clean up variables.
		g_nonindiclientdocmap = Nothing
		properties = Nothing
		Return g_nonindiclientdocmapList

	End Function
#End Region

End Class
End Namespace
