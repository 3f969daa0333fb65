#Region "Namespace"
Option Strict Off
Option Explicit On
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer

''' <summary>
''' Maps b_TemplateImage objects to rows of the b_TemplateImage table and back, using the Enterprise
''' Library Database abstraction with parameterized SQL text. Each group of Insert, Update, Delete
''' and Retrieve overloads fills in defaults and forwards to one full overload. The full overload
''' resolves the database from the named connection string, or from
''' ConfigManager.ConnectionStringName when no name is given, builds the SQL, binds parameters and
''' executes the command, joining the caller's DbTransaction when one is passed. Retrieval runs
''' through BuildList, which maps reader columns by name. ToListOfObjects and ToDataTable convert
''' between lists and DataTables by reflecting over the entity's public properties.
''' </summary>
Public Class b_TemplateImageDalc
#Region "Insert Methods"

	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage)

		' This overload does not return the new key, so it passes a local that receives it and is
		' then discarded.
		Dim TempletImageId As Int32 = 0
		Insert(b_templateimage, Nothing, String.Empty, TempletImageId)
	End Sub

	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal connectionStringName As String)

		' Local that receives the generated key only because the full overload requires a ByRef
		' argument; its value is dropped.
		Dim TempletImageId As Int32 = 0
		Insert(b_templateimage, Nothing, connectionStringName, TempletImageId)
	End Sub
	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByRef TempletImageId As Int32)

		' TempletImageId is ByRef all the way down, so the caller's variable receives the identity
		' value produced by the INSERT.
		Insert(b_templateimage, Nothing, String.Empty, TempletImageId)
	End Sub
	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal connectionStringName As String, ByRef TempletImageId As Int32)

		Insert(b_templateimage, Nothing, connectionStringName, TempletImageId)
	End Sub

	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction, ByRef TempletImageId As Int32)

		Insert(b_templateimage, transaction, String.Empty, TempletImageId)
	End Sub

	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

		' Key holder that the full overload fills and this overload then discards, since the
		' signature has no ByRef output.
		Dim TempletImageId As Int32 = 0
		Insert(b_templateimage, transaction, connectionStringName, TempletImageId)
	End Sub


	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction)

		Dim TempletImageId As Int32 = 0
		Insert(b_templateimage, transaction, String.Empty, TempletImageId)
	End Sub

	''' <summary>
	''' Inserts a b_TemplateImage object into the database.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TempletImageId As Int32)

		' Resolves a fresh Database for each call; nothing is cached between calls.
		Dim dbManager As Database

		' Null and empty names both select the default name from ConfigManager, which is why the
		' shorter overloads pass String.Empty.
		If [String].IsNullOrEmpty(connectionStringName) Then
			dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else

			dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim command As DbCommand
		Dim paramValue As Object

		' The column list and the values list must stay in the same order. Each value placeholder
		' comes from BuildParameterName, so the names in the SQL text match the names given to
		' AddInParameter below.
		Dim sqlQuery As New StringBuilder()
		sqlQuery.Append("insert into b_TemplateImage(")

		sqlQuery.Append("[TemplateName], [TemplateType], [TemplateImage], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

		sqlQuery.Append(") values( ")

		sqlQuery.AppendFormat("{0}", dbManager.BuildParameterName("TemplateName"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("TemplateType"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("TemplateImage"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", dbManager.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' The trailing select makes the batch return the identity of the row just inserted, which
		' ExecuteScalar reads below. TempletImageId is not in the column list because the database
		' generates it.
		sqlQuery.Append(" select scope_identity()")

		' Every column always gets a parameter; a property that is Nothing is sent as DBNull so
		' the column stores NULL.
		command = dbManager.GetSqlStringCommand(sqlQuery.ToString())
		If Not (b_templateimage.TemplateName Is Nothing) Then
			paramValue = b_templateimage.TemplateName
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateName"), DbType.String, paramValue)

		If Not (b_templateimage.TemplateType Is Nothing) Then
			paramValue = b_templateimage.TemplateType
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateType"), DbType.String, paramValue)

		If Not (b_templateimage.TemplateImage Is Nothing) Then
			paramValue = b_templateimage.TemplateImage
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateImage"), DbType.Binary, paramValue)

		' Only Nothing becomes NULL here. Int32.MinValue is written as a plain number, which
		' differs from the sentinel handling in Update.
		If b_templateimage.CreatedBy IsNot Nothing Then
			paramValue = b_templateimage.CreatedBy
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

		' DateTime.MinValue counts as "no date" and is stored as NULL, just like Nothing.
		If b_templateimage.CreatedOn IsNot Nothing AndAlso b_templateimage.CreatedOn.Value <> DateTime.MinValue Then
			paramValue = b_templateimage.CreatedOn
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

		If b_templateimage.LastModifiedBy IsNot Nothing Then
			paramValue = b_templateimage.LastModifiedBy
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

		If b_templateimage.LastModifiedOn IsNot Nothing AndAlso b_templateimage.LastModifiedOn.Value <> DateTime.MinValue Then
			paramValue = b_templateimage.LastModifiedOn
		Else
			paramValue = DBNull.Value
		End If
		dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


		' With no transaction the command runs on its own connection. With a transaction the
		' command joins that transaction and its connection.
		Try
			If transaction Is Nothing Then
				' SQL Server returns the identity as a decimal, so CType narrows it to Int32
				' before writing it to the ByRef argument.
				TempletImageId = CType(dbManager.ExecuteScalar(command), Int32)
			Else
				TempletImageId = CType(dbManager.ExecuteScalar(command, transaction), Int32)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied. A transaction's
			' connection belongs to the caller, who must commit or roll back before closing it.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Sub
#End Region

#Region "Update Methods"

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage) As Integer

		' Passing Nothing for criteria means the row is matched by b_templateimage.TempletImageId.
		Return Update(b_templateimage, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction) As Integer

		Return Update(b_templateimage, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(b_templateimage, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal criteria As String) As Integer

		Return Update(b_templateimage, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Update(b_templateimage, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Update(b_templateimage, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Update(ByVal b_templateimage As b_TemplateImage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Update writes only the properties that are not Nothing, so it acts as a partial update.
        ' Nothing means "leave this column unchanged", not "set it to NULL".
        Dim dbManager As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


		Dim command As DbCommand


		Dim sqlQuery As New StringBuilder()
		' The SET list is built first, and "update ... set " is prefixed only at the end. That way
		' a non-empty builder means at least one assignment exists and the next one needs a comma.
		If b_templateimage.TemplateName IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TemplateName = {0}", dbManager.BuildParameterName("TemplateName"))
		End If


		If b_templateimage.TemplateType IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TemplateType = {0}", dbManager.BuildParameterName("TemplateType"))
		End If


		If b_templateimage.TemplateImage IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("TemplateImage = {0}", dbManager.BuildParameterName("TemplateImage"))
		End If


		If b_templateimage.CreatedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedBy = {0}", dbManager.BuildParameterName("CreatedBy"))
		End If


		If b_templateimage.CreatedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("CreatedOn = {0}", dbManager.BuildParameterName("CreatedOn"))
		End If


		If b_templateimage.LastModifiedBy IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedBy = {0}", dbManager.BuildParameterName("LastModifiedBy"))
		End If


		If b_templateimage.LastModifiedOn IsNot Nothing Then
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
				sqlQuery.Append(", ")
			End If
			sqlQuery.AppendFormat("LastModifiedOn = {0}", dbManager.BuildParameterName("LastModifiedOn"))
		End If


		' If every property is Nothing there is nothing to assign, so 0 rows are reported and no
		' SQL is sent.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' An empty criteria matches the single row whose key equals
		' b_templateimage.TempletImageId. Otherwise criteria is added as raw SQL text after WHERE
		' and can match any number of rows, and the key is ignored.
		If [String].IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  TempletImageId = {0}", dbManager.BuildParameterName("TempletImageId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		' For example, if only TemplateName and LastModifiedOn are set and criteria is empty, the
		' text becomes: update b_TemplateImage set TemplateName = (name param), LastModifiedOn =
		' (name param) where TempletImageId = (key param).
		sqlQuery.Insert(0, "update b_TemplateImage set ")

		command = dbManager.GetSqlStringCommand(sqlQuery.ToString())
		' Parameters are added under exactly the same conditions that added their placeholders
		' above. Adding one without the other leaves a placeholder unbound or a parameter unused.
		If Not (b_templateimage.TemplateName Is Nothing) Then
			dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateName"), DbType.String, b_templateimage.TemplateName)
		End If

		If Not (b_templateimage.TemplateType Is Nothing) Then
			dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateType"), DbType.String, b_templateimage.TemplateType)
		End If

		If Not (b_templateimage.TemplateImage Is Nothing) Then
			dbManager.AddInParameter(command, dbManager.BuildParameterName("TemplateImage"), DbType.Binary, b_templateimage.TemplateImage)
		End If

		If b_templateimage.CreatedBy IsNot Nothing Then
			' Because Nothing means "skip", Int32.MinValue is the way to clear CreatedBy: the
			' column is included in SET and given DBNull.
			If b_templateimage.CreatedBy = Int32.MinValue Then
				dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedBy"), DbType.Int32, b_templateimage.CreatedBy)
			End If
		End If

		If b_templateimage.CreatedOn IsNot Nothing Then
			' DateTime.MinValue likewise clears CreatedOn to NULL while still naming it in the SET
			' list.
			If b_templateimage.CreatedOn = DateTime.MinValue Then
				dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				dbManager.AddInParameter(command, dbManager.BuildParameterName("CreatedOn"), DbType.DateTime, b_templateimage.CreatedOn)
			End If
		End If

		If b_templateimage.LastModifiedBy IsNot Nothing Then
			' Int32.MinValue is the sentinel that writes NULL to LastModifiedBy.
			If b_templateimage.LastModifiedBy = Int32.MinValue Then
				dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedBy"), DbType.Int32, b_templateimage.LastModifiedBy)
			End If
		End If

		If b_templateimage.LastModifiedOn IsNot Nothing Then
			' DateTime.MinValue is the sentinel that writes NULL to LastModifiedOn.
			If b_templateimage.LastModifiedOn = DateTime.MinValue Then
				dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				dbManager.AddInParameter(command, dbManager.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_templateimage.LastModifiedOn)
			End If
		End If

		' The key parameter exists only when the key placeholder was emitted, that is, when
		' criteria is empty.
		If [String].IsNullOrEmpty(criteria) Then
			dbManager.AddInParameter(command, dbManager.BuildParameterName("TempletImageId"), DbType.Int32, b_templateimage.TempletImageId)
		End If
		Try
			If transaction Is Nothing Then
				' ExecuteNonQuery returns the affected row count, which becomes this method's
				' result. It is 0 when no row matches.
				Return dbManager.ExecuteNonQuery(command)
			Else
				Return dbManager.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' As in Insert, the connection is left open when it belongs to a caller's transaction.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deletes a record from the b_TemplateImage table by its primary key.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal b_templateimage As b_TemplateImage) As Integer

		' No criteria is given, so the object's TempletImageId picks the row to delete.
		Return Delete(b_templateimage, Nothing, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the b_TemplateImage table by its primary key.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction) As Integer

		Return Delete(b_templateimage, Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the b_TemplateImage table by its primary key.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal b_templateimage As b_TemplateImage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Delete(b_templateimage, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes the records of the b_TemplateImage table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

		' These criteria-only overloads pass Nothing for the object. They therefore need a
		' non-empty criteria, because the key path reads b_templateimage.TempletImageId.
		Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

	''' <summary>
	''' Deletes the records of the b_TemplateImage table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

		Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Deletes the records of the b_TemplateImage table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

		Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the b_TemplateImage table by primary key or by criteria.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal b_templateimage As b_TemplateImage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Deletes one row by key when criteria is empty; otherwise it deletes every row matching
        ' the criteria text.
        Dim dbManager As Database
		If [String].IsNullOrEmpty(connectionStringName) Then
			dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand

		Dim sqlQuery As New StringBuilder()
		sqlQuery.AppendFormat("delete from b_TemplateImage")
		' A non-empty criteria is placed verbatim after WHERE and must be a valid predicate on the
		' b_TemplateImage columns.
		If [String].IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where TempletImageId =  {0}", dbManager.BuildParameterName("TempletImageId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		command = dbManager.GetSqlStringCommand(sqlQuery.ToString())

		' The key parameter is bound only on the key path, matching the placeholder added above.
		If [String].IsNullOrEmpty(criteria) Then
			dbManager.AddInParameter(command, dbManager.BuildParameterName("TempletImageId"), DbType.Int32, b_templateimage.TempletImageId)
		End If
		Try
			If transaction Is Nothing Then
				' Returns the number of rows deleted, which may be 0 or, with criteria, more than
				' 1.
				Return dbManager.ExecuteNonQuery(command)
			Else
				Return dbManager.ExecuteNonQuery(command, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when it is not shared with a caller's transaction.
			If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
				command.Connection.Close()
			End If
		End Try
	End Function
#End Region

#Region "Retrieve Methods"

	''' <summary>
	''' Retrieves the records of the b_TemplateImage table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_TemplateImage)
		' Selects all columns, because BuildList reads each one by name. Without criteria the
		' whole table is returned.
		Dim sqlQuery As String = "select * from b_TemplateImage"
        Dim dbManager As Database
		' criteria is added as raw SQL text after WHERE, so column names in it must match the
		' table.
		If Not [String].IsNullOrEmpty(criteria) Then
			sqlQuery += " where " & criteria
		End If
		If [String].IsNullOrEmpty(connectionStringName) Then
			dbManager = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbManager = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As DbDataReader = Nothing
		Try
			' The command runs outside any transaction, because this method takes no
			' DbTransaction.
			dataReader = CType(dbManager.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

			' BuildList reads every row before the Finally block runs, so the list is complete
			' before the reader is closed.
			Return BuildList(dataReader)

		Catch ex As Exception
			Throw ex
		Finally
			' Closes the reader even when BuildList throws. The check also covers a failed
			' ExecuteReader that left dataReader as Nothing.
			If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Retrieves all records of the b_TemplateImage table.
	''' </summary>
	Public Overloads Shared Function Retrieve() As List(Of b_TemplateImage)

		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves the records of the b_TemplateImage table that match the criteria.
	''' </summary>
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_TemplateImage)

		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a record from the b_TemplateImage table by its primary key.
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(ByVal templetimageid As Int32, ByVal connectionStringName As String) As b_TemplateImage
		' Builds the key predicate from the integer, for example 42 gives "TempletImageId = 42",
		' and reuses the criteria form of Retrieve.
		Dim criteria As String = [String].Format("TempletImageId = {0}", templetimageid)
		Dim b_templateimage As List(Of b_TemplateImage) = Retrieve(criteria, connectionStringName)
		' A missing key yields Nothing rather than an exception. If several rows matched, only the
		' first would be returned.
		If b_templateimage.Count = 0 Then
			Return Nothing
		End If
		Return b_templateimage(0)
	End Function

	''' <summary>
	''' Retrieves a record from the b_TemplateImage table by its primary key.
	''' </summary>
	Public Overloads Shared Function RetrieveByKey(ByVal templetimageid As Int32) As b_TemplateImage

		Return RetrieveByKey(templetimageid, String.Empty)
	End Function


	''' <summary>
	''' Builds a list of b_TemplateImage objects from a data reader.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_TemplateImage)
		' Makes one new entity per row, so the list never shares instances. An empty result set
		' gives an empty list, not Nothing.
		Dim b_templateimageList As New List(Of b_TemplateImage)()
		Dim b_templateimage As b_TemplateImage
		While dataReader.Read
			b_templateimage = New b_TemplateImage()

			' Columns are read by name and each DBNull is skipped, leaving that property at
			' whatever value a new b_TemplateImage holds.
			If Not IsDBNull(dataReader("TempletImageId")) Then
				b_templateimage.TempletImageId = CInt(CType(dataReader("TempletImageId"), Int32))
			End If

			If Not IsDBNull(dataReader("TemplateName")) Then
				b_templateimage.TemplateName = CStr(CType(dataReader("TemplateName"), String))
			End If

			If Not IsDBNull(dataReader("TemplateType")) Then
				b_templateimage.TemplateType = CStr(CType(dataReader("TemplateType"), String))
			End If

			If Not IsDBNull(dataReader("TemplateImage")) Then
				' The binary column arrives as a Byte array and is assigned directly, with no copy
				' made here.
				b_templateimage.TemplateImage = DirectCast(dataReader("TemplateImage"), Byte())
			End If

			If Not IsDBNull(dataReader("CreatedBy")) Then
				' DirectCast needs the column to come back as Integer exactly; a column of another
				' numeric type would fail this cast.
				b_templateimage.CreatedBy = CInt(DirectCast(dataReader("CreatedBy"), Integer))
			End If

			If Not IsDBNull(dataReader("CreatedOn")) Then
				b_templateimage.CreatedOn = CDate(DirectCast(dataReader("CreatedOn"), DateTime))
			End If

			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				b_templateimage.LastModifiedBy = CInt(DirectCast(dataReader("LastModifiedBy"), Integer))
			End If

			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				b_templateimage.LastModifiedOn = CDate(DirectCast(dataReader("LastModifiedOn"), DateTime))
			End If

			b_templateimageList.Add(b_templateimage)
		End While
		Return b_templateimageList
	End Function
	''' <summary>
	''' Builds a list of b_TemplateImage objects from a data table.
	''' </summary> 
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_TemplateImage)
		' A table with no rows returns Nothing, not an empty list, so callers must check for
		' Nothing.
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If
		Dim b_templateimageList As New List(Of b_TemplateImage)()
		' This first instance serves only to read the property list once. Each row then gets its
		' own new instance inside the loop.
		Dim b_templateimage As New b_TemplateImage
		Dim dr As DataRow
		Dim properties() As System.Reflection.PropertyInfo = b_templateimage.GetType().GetProperties()
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)
			b_templateimage = New b_TemplateImage()
			' Every public property of b_TemplateImage must have a column of the same name in dt,
			' or the lookup throws. Values are assigned without conversion, so column types must
			' fit the property types.
			For Each pi As System.Reflection.PropertyInfo In properties
				If dr(pi.Name) Is Convert.DBNull Then
					' DBNull becomes Nothing, which leaves a Nullable property empty.
					pi.SetValue(b_templateimage, Nothing, Nothing)
				Else
					pi.SetValue(b_templateimage, dr(pi.Name), Nothing)
				End If

			Next
			b_templateimageList.Add(b_templateimage)
		Next
		b_templateimage = Nothing
		properties = Nothing
		Return b_templateimageList
	End Function

	''' <summary>
	''' The inverse of ToListOfObjects: one column per public property and one row per list item,
	''' with columns in the order that reflection returns the properties.
	''' </summary>
	Public Shared Function ToDataTable(ByVal b_templateimageList As List(Of b_TemplateImage)) As DataTable
		' An empty list returns Nothing, not an empty table. The first item supplies the property
		' list used for every row.
		If b_templateimageList.Count = 0 Then
			Return Nothing
		End If
		Dim properties() As System.Reflection.PropertyInfo = b_templateimageList(0).GetType().GetProperties()
		Dim dt As New DataTable()
		Dim dr As DataRow
		Dim cnt As Integer = 0
		While cnt < properties.Length
			Dim property1 As System.Reflection.PropertyInfo = properties(cnt)
			' DataColumn does not accept Nullable types, so the inner type is taken from the
			' type's name. For example, "System.Nullable`1[System.Int32]" is cut at "[" and
			' stripped of brackets to give "System.Int32". This is then resolved with
			' Type.GetType, with throwOnError False and ignoreCase True.
			If property1.PropertyType.IsGenericType Then
				dt.Columns.Add(New DataColumn(property1.Name, Type.GetType(property1.PropertyType.ToString().Substring(property1.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				' Non-generic property types, including the Byte array of TemplateImage, are used
				' as the column type unchanged.
				dt.Columns.Add(New DataColumn(property1.Name, property1.PropertyType))
			End If
			cnt += 1
		End While
		cnt = 0
		While cnt < b_templateimageList.Count
			Dim b_templateimage As b_TemplateImage = b_templateimageList(cnt)
			dr = dt.NewRow()
			For Each pi As System.Reflection.PropertyInfo In properties
				' A property that is Nothing is stored as DBNull, the value DataTable uses for a
				' missing cell.
				If pi.GetValue(b_templateimage, Nothing) Is Nothing Then
					dr(pi.Name) = Convert.DBNull
				Else
					dr(pi.Name) = pi.GetValue(b_templateimage, Nothing)
				End If
			Next
			' Each row is added only after all its cells are set, so the table never holds a
			' half-filled row.
			dt.Rows.Add(dr)
			cnt += 1
		End While
		dr = Nothing
		properties = Nothing
		Return dt
	End Function
#End Region
End Class

End Namespace
