Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer
Imports Pelravia.Bank.Model
Imports AdDataAccessComponent


Namespace DataAccessLayer
Public Class g_glEntryDalc

#Region "Insert Method"

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry)
		Dim GlEntryId As Integer = 0
		Insert(g_glentry, DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty, GlEntryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal connectionStringName As String)
		Dim glentryid As Integer = 0
		Insert(g_glentry, DirectCast(Nothing, System.Data.Common.DbTransaction), connectionStringName, glentryid)
	End Sub


	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByRef GlEntryId As Integer)
		Insert(g_glentry, DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty, GlEntryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal connectionStringName As String, ByRef GlEntryId As Integer)
		Insert(g_glentry, DirectCast(Nothing, System.Data.Common.DbTransaction), connectionStringName, GlEntryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction, ByRef GlEntryId As Integer)
		Insert(g_glentry, transaction, String.Empty, GlEntryId)
	End Sub

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim glentryid As Integer = 0
		Insert(g_glentry, transaction, connectionStringName, glentryid)
	End Sub

	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction)
		Dim glentryid As Integer = 0
		Insert(g_glentry, transaction, String.Empty, glentryid)
	End Sub


	''' <summary>
	''' Inserts a new record into the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Sub Insert(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GlEntryId As Integer)

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim builder As New StringBuilder
		builder.Append("insert into g_glEntry(")
		builder.Append("[OrgElementId], [TransactionDate], [AccountHeadId], [TransactionType], [TransactionAmount], [CreatedBy], [CreatedOn], [LastModifiedOn], [LastModifiedBy]")
		builder.Append(") values( ")
		builder.AppendFormat("{0}", db.BuildParameterName("OrgElementId"))
		builder.AppendFormat(",{0}", db.BuildParameterName("TransactionDate"))
		builder.AppendFormat(",{0}", db.BuildParameterName("AccountHeadId"))
		builder.AppendFormat(",{0}", db.BuildParameterName("TransactionType"))
		builder.AppendFormat(",{0}", db.BuildParameterName("TransactionAmount"))
		builder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
		builder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
		builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
		builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
		builder.Append(")")
		builder.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(builder.ToString())

		Dim dbParam As Object
		If (g_glentry.OrgElementId.HasValue) Then
			dbParam = g_glentry.OrgElementId
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, dbParam)

		If (g_glentry.TransactionDate.HasValue AndAlso g_glentry.TransactionDate.Value <> DateTime.MinValue) Then
			dbParam = g_glentry.TransactionDate
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, dbParam)

		If (g_glentry.AccountHeadId.HasValue) Then
			dbParam = g_glentry.AccountHeadId
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, dbParam)

		If (g_glentry.TransactionType.HasValue) Then
			dbParam = g_glentry.TransactionType
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, dbParam)

		If (g_glentry.TransactionAmount.HasValue) Then
			dbParam = g_glentry.TransactionAmount
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, dbParam)

		If (g_glentry.CreatedBy.HasValue) Then
			dbParam = g_glentry.CreatedBy
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, dbParam)

		If (g_glentry.CreatedOn.HasValue AndAlso g_glentry.CreatedOn.Value <> DateTime.MinValue) Then
			dbParam = g_glentry.CreatedOn
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, dbParam)

		If (g_glentry.LastModifiedOn.HasValue AndAlso g_glentry.LastModifiedOn.Value <> DateTime.MinValue) Then
			dbParam = g_glentry.LastModifiedOn
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbParam)

		If (g_glentry.LastModifiedBy.HasValue) Then
			dbParam = g_glentry.LastModifiedBy
		Else
			dbParam = DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbParam)

		Try
			If (transaction Is Nothing) Then
				GlEntryId = CInt(db.ExecuteScalar(dbCommand))
			Else
				GlEntryId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Sub


#End Region

#Region "Update Method"

	''' <summary>
	''' Updates a record in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry) As Int32
		Return Update(g_glentry, DirectCast(Nothing, String), DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction) As Int32
		Return Update(g_glentry, DirectCast(Nothing, String), transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
		Return Update(g_glentry, DirectCast(Nothing, String), transaction, connectionStringName)
	End Function

	''' <summary>
	''' Updates records in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="criteria">Specifies a criteria to update records.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal criteria As String) As Int32
		Return Update(g_glentry, criteria, DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty)
	End Function

	''' <summary>
	''' Updates records in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="criteria">Specifies a criteria to update records.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Update(g_glentry, criteria, DirectCast(Nothing, System.Data.Common.DbTransaction), connectionStringName)
	End Function

	''' <summary>
	''' Updates records in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="criteria">Specifies a criteria to update records.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
		Return Update(g_glentry, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates records in the g_glEntry table.
	''' </summary>
	''' <param name="g_glentry">A g_glEntry object.</param>
	''' <param name="criteria">Specifies a criteria to update records.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Update(ByVal g_glentry As g_glEntry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim builder As New StringBuilder

		If (g_glentry.OrgElementId.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If
		If (g_glentry.TransactionDate.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
		End If
		If (g_glentry.AccountHeadId.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
		End If
		If (g_glentry.TransactionType.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
		End If
		If (g_glentry.TransactionAmount.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
		End If
		If (g_glentry.CreatedBy.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If (g_glentry.CreatedOn.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If (g_glentry.LastModifiedOn.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		If (g_glentry.LastModifiedBy.HasValue) Then
			If (Not String.IsNullOrEmpty(builder.ToString())) Then
				builder.Append(", ")
			End If
			builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If (builder.Length = 0) Then
			Return 0
		End If
		If String.IsNullOrEmpty(criteria) Then
			builder.AppendFormat("  where  GlEntryId = {0}", db.BuildParameterName("GlEntryId"))
		Else
			builder.AppendFormat(" where {0}", criteria)
		End If
		builder.Insert(0, "update g_glEntry set ")

		dbCommand = db.GetSqlStringCommand(builder.ToString())

		If (g_glentry.OrgElementId.HasValue) Then
			If (g_glentry.OrgElementId.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, g_glentry.OrgElementId)
			End If
		End If
		If (g_glentry.TransactionDate.HasValue) Then
			If (g_glentry.TransactionDate.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, g_glentry.TransactionDate)
			End If
		End If
		If (g_glentry.AccountHeadId.HasValue) Then
			If (g_glentry.AccountHeadId.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, g_glentry.AccountHeadId)
			End If
		End If
		If (g_glentry.TransactionType.HasValue) Then
			If (g_glentry.TransactionType.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, g_glentry.TransactionType)
			End If
		End If
		If (g_glentry.TransactionAmount.HasValue) Then
			If (g_glentry.TransactionAmount.Value = Decimal.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, g_glentry.TransactionAmount)
			End If
		End If
		If (g_glentry.CreatedBy.HasValue) Then
			If (g_glentry.CreatedBy.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_glentry.CreatedBy)
			End If
		End If
		If (g_glentry.CreatedOn.HasValue) Then
			If (g_glentry.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_glentry.CreatedOn)
			End If
		End If
		If (g_glentry.LastModifiedOn.HasValue) Then
			If (g_glentry.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_glentry.LastModifiedOn)
			End If
		End If
		If (g_glentry.LastModifiedBy.HasValue) Then
			If (g_glentry.LastModifiedBy.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_glentry.LastModifiedBy)
			End If
		End If
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("GlEntryId"), DbType.Int32, g_glentry.GlEntryId)
		End If

		Dim result As Int32
		Try
			If (transaction Is Nothing) Then
				result = CType(db.ExecuteNonQuery(dbCommand), Int32)
			Else
				result = CType(db.ExecuteNonQuery(dbCommand, transaction), Int32)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
		Return result
	End Function
#End Region

#Region "Delete Methods"

	''' <summary>
	''' Deletes a record from the g_glEntry table by its primary key.
	''' </summary>
	''' <param name="g_glentry">g_glEntry object to be deleted.</param>
	Public Shared Function Delete(ByVal g_glentry As g_glEntry) As Int32
		Return Delete(g_glentry, DirectCast(Nothing, String), DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the g_glEntry table by its primary key.
	''' </summary>
	''' <param name="g_glentry">g_glEntry object to be deleted.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Function Delete(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction) As Int32
		Return Delete(g_glentry, DirectCast(Nothing, String), transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the g_glEntry table by its primary key.
	''' </summary>
	''' <param name="g_glentry">g_glEntry object to be deleted.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Delete(ByVal g_glentry As g_glEntry, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
		Return Delete(g_glentry, DirectCast(Nothing, String), transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the g_glEntry table matching a criteria.
	''' </summary>
	''' <param name="criteria">Specifies a criteria to delete records.</param>
	Public Shared Function Delete(ByVal criteria As String) As Int32
		Return Delete(DirectCast(Nothing, g_glEntry), criteria, DirectCast(Nothing, System.Data.Common.DbTransaction), String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the g_glEntry table matching a criteria.
	''' </summary>
	''' <param name="criteria">Specifies a criteria to delete records.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
		Return Delete(DirectCast(Nothing, g_glEntry), criteria, DirectCast(Nothing, System.Data.Common.DbTransaction), connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the g_glEntry table matching a criteria.
	''' </summary>
	''' <param name="criteria">Specifies a criteria to delete records.</param>
	''' <param name="transaction">A valid transaction object.</param>
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
		Return Delete(DirectCast(Nothing, g_glEntry), criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the g_glEntry table by primary key or by a criteria.
	''' </summary>
	''' <param name="criteria">Specifies a criteria to delete records.</param>
	''' <param name="transaction">A valid transaction object.</param>
	''' <param name="connectionStringName">The database corresponding to the connection string name is used for operation.</param>
	Public Shared Function Delete(ByVal g_glentry As g_glEntry, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
		Dim result As Int32

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand

		Dim commandText As New StringBuilder
		commandText.AppendFormat("delete from g_glEntry")


		If String.IsNullOrEmpty(criteria) Then
			commandText.AppendFormat(" where GlEntryId =  {0}", db.BuildParameterName("GlEntryId"))

		Else
			commandText.AppendFormat(" where {0}", criteria)
		End If

		dbCommand = db.GetSqlStringCommand(commandText.ToString())

		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("GlEntryId"), DbType.Int32, g_glentry.GlEntryId)

		End If

		Try
			If (transaction Is Nothing) Then
				result = db.ExecuteNonQuery(dbCommand)
			Else
				result = db.ExecuteNonQuery(dbCommand, transaction)
			End If
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If (Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try

		Return result
	End Function

#End Region

#Region "Retrieve Methods"


	''' <summary>
	''' Retrieves records from the g_glEntry table based on some condition.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_glEntry)
		Dim commandText As String = "select * from g_glEntry"
		''build the WHERE clause 
		If (Not String.IsNullOrEmpty(criteria)) Then
			commandText = String.Concat(commandText, " where ", criteria)
		End If

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dataReader As IDataReader = Nothing
		Try
			dataReader = db.ExecuteReader(CommandType.Text, commandText)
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
	''' Retrieves all records from the table g_glEntry table.
	''' </summary>
	Public Shared Function Retrieve() As List(Of g_glEntry)
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Retrieves all records from the g_glEntry table based on some condition.
	''' </summary>
	''' <param name="criteria">Specifies a criteria to fetch the records.</param>
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_glEntry)
		Return Retrieve(criteria, String.Empty)
	End Function

	''' <summary>
	''' Retrieves a single record from the g_glEntry table by its primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal glentryid As Integer, ByVal connectionStringName As String) As g_glEntry

		Dim glentry As List(Of g_glEntry) = Retrieve(String.Format("GlEntryId = {0}", glentryid), connectionStringName)

		Return If(glentry.Count = 0, Nothing, glentry(0))

	End Function


	''' <summary>
	''' Retrieves a single record from the g_glEntry table by its primary key.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal glentryid As Integer) As g_glEntry
		Dim g_glentry As g_glEntry = RetrieveByKey(glentryid, String.Empty)

		Return g_glentry
	End Function

#End Region

#Region "BuildList"


	''' <summary>
	''' Builds the list.
	''' </summary>
	''' <param name="dataReader">The data reader.</param>
	Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_glEntry)
		Dim g_glentryList As New List(Of g_glEntry)
		While dataReader.Read
			Dim g_glEntry As New g_glEntry()
			If Not IsDBNull(dataReader.Item("GlEntryId")) Then
				g_glEntry.GlEntryId = Convert.ToInt32(dataReader.Item("GlEntryId"))
			End If
			If Not IsDBNull(dataReader.Item("OrgElementId")) Then
				g_glEntry.OrgElementId = Convert.ToInt32(dataReader.Item("OrgElementId"))
			End If
			If Not IsDBNull(dataReader.Item("TransactionDate")) Then
				g_glEntry.TransactionDate = Convert.ToDateTime(dataReader.Item("TransactionDate"))
			End If
			If Not IsDBNull(dataReader.Item("AccountHeadId")) Then
				g_glEntry.AccountHeadId = Convert.ToInt32(dataReader.Item("AccountHeadId"))
			End If
			If Not IsDBNull(dataReader.Item("TransactionType")) Then
				g_glEntry.TransactionType = Convert.ToInt32(dataReader.Item("TransactionType"))
			End If
			If Not IsDBNull(dataReader.Item("TransactionAmount")) Then
				g_glEntry.TransactionAmount = Convert.ToDecimal(dataReader.Item("TransactionAmount"))
			End If
			If Not IsDBNull(dataReader.Item("CreatedBy")) Then
				g_glEntry.CreatedBy = Convert.ToInt32(dataReader.Item("CreatedBy"))
			End If
			If Not IsDBNull(dataReader.Item("CreatedOn")) Then
				g_glEntry.CreatedOn = Convert.ToDateTime(dataReader.Item("CreatedOn"))
			End If
			If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
				g_glEntry.LastModifiedOn = Convert.ToDateTime(dataReader.Item("LastModifiedOn"))
			End If
			If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
				g_glEntry.LastModifiedBy = Convert.ToInt32(dataReader.Item("LastModifiedBy"))
			End If
			g_glentryList.Add(g_glEntry)
		End While
		Return g_glentryList
	End Function

#End Region

#Region "ToList Method"


	''' <summary>
	''' Builds a collection of g_glEntry objects from the specified DataTable.
	''' </summary>
	''' <param name="dt">datatable</param>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_glEntry)
		Dim rowCounter As Integer
		Dim mappedProperty As g_glEntry
		Dim g_glentryMappedCollection As List(Of g_glEntry)
		Dim propertyInfo() As PropertyInfo
		If (dt.Rows.Count = 0) Then
			Return Nothing
		Else
			g_glentryMappedCollection = New List(Of g_glEntry)
			mappedProperty = New g_glEntry
			propertyInfo = mappedProperty.GetType().GetProperties()

			For rowCounter = 0 To dt.Rows.Count - 1
				Dim dr As DataRow = dt.Rows(rowCounter)
				mappedProperty = New g_glEntry
				For Each field As PropertyInfo In propertyInfo
					If dr(field.Name) Is DBNull.Value Then
						field.SetValue(mappedProperty, Nothing, Nothing)
					Else
						field.SetValue(mappedProperty, dr(field.Name), Nothing)
					End If
				Next
				g_glentryMappedCollection.Add(mappedProperty)
			Next
			mappedProperty = Nothing
			propertyInfo = Nothing
			Return g_glentryMappedCollection
		End If
	End Function

#End Region

#Region "ToDataTable Method"


	''' <summary>
	''' Builds the g_glentryTable from g_glentry list.
	''' </summary>
	''' <param name="g_glentryList">The g_glentry list.</param>
	Public Shared Function ToDataTable(ByVal g_glentryList As List(Of g_glEntry)) As DataTable
		Dim propertyInfo() As PropertyInfo
		Dim rowCounter As Integer
		Dim g_glentryTable As DataTable
		Dim g_glentry As g_glEntry
		Dim dRow As DataRow
		If (g_glentryList.Count = 0) Then
			Return Nothing
		Else
			propertyInfo = g_glentryList.Item(0).GetType.GetProperties()
			g_glentryTable = New DataTable
		End If

		rowCounter = 0
		Do While (rowCounter < propertyInfo.Length)

			If (propertyInfo(rowCounter).PropertyType.IsGenericType) Then
				g_glentryTable.Columns.Add(New DataColumn(propertyInfo(rowCounter).Name, Type.GetType(propertyInfo(rowCounter).PropertyType.ToString().Substring(propertyInfo(rowCounter).PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				g_glentryTable.Columns.Add(New DataColumn(propertyInfo(rowCounter).Name, propertyInfo(rowCounter).PropertyType))
			End If
			rowCounter = rowCounter + 1
		Loop

		rowCounter = 0
		Do While (rowCounter < g_glentryList.Count)
			g_glentry = g_glentryList.Item(rowCounter)
			dRow = g_glentryTable.NewRow()
			Dim propertyCounter As Integer = 0

			Do While (propertyCounter < propertyInfo.Length)
				If (propertyInfo(propertyCounter).GetValue(g_glentry, Nothing) Is Nothing) Then
					dRow(propertyInfo(propertyCounter).Name) = DBNull.Value

				Else
					dRow(propertyInfo(propertyCounter).Name) = propertyInfo(propertyCounter).GetValue(g_glentry, Nothing)

				End If
				propertyCounter = propertyCounter + 1
			Loop

			g_glentryTable.Rows.Add(dRow)

			rowCounter = rowCounter + 1
		Loop

		dRow = Nothing
		propertyInfo = Nothing
		Return g_glentryTable
	End Function


#End Region

End Class
End Namespace
