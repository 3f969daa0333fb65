Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection


Imports Pelravia.Bank.Model

Namespace DataAccessLayer

''' <summary>
''' Moves rp_BankSavingPercentage entities to and from the rp_BankSavingPercentage table through the
''' Enterprise Library Database API, using parameterized insert, update and delete commands and
''' select queries. Each group of public overloads fills in defaults and calls one full method that
''' takes the entity, an optional criteria string, an optional DbTransaction and an optional
''' connection string name. An empty name falls back to ConfigManager.ConnectionStringName. With no
''' transaction, the command runs on its own connection, which the method closes. Retrieve passes
''' its reader to BuildList to make entities, while ToListOfObjects and ToDataTable use reflection
''' to convert between DataTables and entity lists by matching property names to column names.
''' </summary>
Public Class rp_BankSavingPercentageDalc
	
#Region "Insert Overloads"
	''' <summary>
	''' Inserts with the default connection and no transaction; the generated key goes into a local
	''' and is discarded, so callers needing it must use an overload with ByRef PercentId.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage)
		
		Dim PercentId As Integer = 0
		
		Insert(rp_banksavingpercentage, Nothing, String.Empty, PercentId)
		
	End Sub
	
	''' <summary>
	''' Like the simplest overload but against a named connection string; an empty name still falls
	''' back to the configured default.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal connectionStringName As String)
		
		Dim PercentId As Integer = 0
		
		Insert(rp_banksavingpercentage, Nothing, connectionStringName, PercentId)
		
	End Sub
	
	''' <summary>
	''' Returns the new row's identity through PercentId while using the default connection and no
	''' transaction.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByRef PercentId As Integer)		
		
		Insert(rp_banksavingpercentage, Nothing, String.Empty, PercentId)
		
	End Sub
	
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal connectionStringName As String, ByRef PercentId As Integer)
		
		Insert(rp_banksavingpercentage, Nothing, connectionStringName, PercentId)
		
	End Sub
	
	''' <summary>
	''' Runs inside the caller's transaction, so the connection stays open for the caller to commit
	''' or roll back.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction, ByRef PercentId As Integer)
		
		Insert(rp_banksavingpercentage, transaction, String.Empty, PercentId)
		
	End Sub
	
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		
		Dim PercentId As Integer = 0
		
		Insert(rp_banksavingpercentage, transaction, connectionStringName, PercentId)
		
	End Sub
	
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction)
		
		Dim PercentId As Integer = 0
		
		Insert(rp_banksavingpercentage, transaction, String.Empty, PercentId)
		
	End Sub
	
	''' <summary>
	''' Always sends every column except PercentId, with missing values passed as DBNull. The
	''' statement ends with a select of scope_identity, so one ExecuteScalar both inserts the row
	''' and returns its key.
	''' </summary>
	Public Shared Sub Insert(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PercentId As Integer)
		
		Dim db As Database
		' Nothing and an empty string both select the name held in
		' ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dbCommand As DbCommand
		Dim obj As Object
		Dim sqlCommand As New StringBuilder
		
		sqlCommand.Append("insert into rp_BankSavingPercentage(")

		' The column list, the value placeholders below and the AddInParameter calls must stay in
		' step; a new column has to be added in all three places.
		sqlCommand.Append("[ReportId], [ReportItemCode], [GroupId], [GroupCode], [ApplicableDate], [PercentageType], [PercentageValue], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
	
		sqlCommand.Append(") values( ")

		sqlCommand.AppendFormat("{0}", db.BuildParameterName("ReportId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ReportItemCode"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupId"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("GroupCode"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PercentageType"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PercentageValue"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlCommand.Append(")")

		' For SQL Server Command
		sqlCommand.Append(" select scope_identity()")

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

		' Nullable integers are sent as their value or as DBNull; unlike Update, Int32.MinValue
		' gets no special handling here and is stored as is.
		If rp_banksavingpercentage.ReportId.HasValue Then
			obj = rp_banksavingpercentage.ReportId
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, obj)
		If Not (rp_banksavingpercentage.ReportItemCode Is Nothing) Then
			obj = rp_banksavingpercentage.ReportItemCode
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, obj)
		If rp_banksavingpercentage.GroupId.HasValue Then
			obj = rp_banksavingpercentage.GroupId
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, obj)
		If Not (rp_banksavingpercentage.GroupCode Is Nothing) Then
			obj = rp_banksavingpercentage.GroupCode
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("GroupCode"), DbType.String, obj)
		' For dates, both no value and DateTime.MinValue become NULL, so an entity whose date was
		' left at MinValue stores NULL instead of year 1.
		If rp_banksavingpercentage.ApplicableDate.HasValue AndAlso rp_banksavingpercentage.ApplicableDate.Value <> DateTime.MinValue Then
			obj = rp_banksavingpercentage.ApplicableDate
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, obj)
		If Not (rp_banksavingpercentage.PercentageType Is Nothing) Then
			obj = rp_banksavingpercentage.PercentageType
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("PercentageType"), DbType.String, obj)
		If rp_banksavingpercentage.PercentageValue.HasValue Then
			obj = rp_banksavingpercentage.PercentageValue
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("PercentageValue"), DbType.Int32, obj)
		If rp_banksavingpercentage.CreatedBy.HasValue Then
			obj = rp_banksavingpercentage.CreatedBy
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
		If rp_banksavingpercentage.CreatedOn.HasValue AndAlso rp_banksavingpercentage.CreatedOn.Value <> DateTime.MinValue Then
			obj = rp_banksavingpercentage.CreatedOn
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
		If rp_banksavingpercentage.LastModifiedBy.HasValue Then
			obj = rp_banksavingpercentage.LastModifiedBy
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)
		If rp_banksavingpercentage.LastModifiedOn.HasValue AndAlso rp_banksavingpercentage.LastModifiedOn.Value <> DateTime.MinValue Then
			obj = rp_banksavingpercentage.LastModifiedOn
		Else
			obj = System.DBNull.Value
		End If
		db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

		Try

			If transaction Is Nothing Then
				' scope_identity returns a numeric value, so CInt converts it to the integer key;
				' if the statement throws, PercentId is not assigned and keeps the caller's value.
				PercentId = CInt(db.ExecuteScalar(dbCommand))
			Else
				PercentId = CInt(db.ExecuteScalar(dbCommand, transaction))
			End If

		Catch ex As Exception
			Throw ex

		Finally
			' Closes the connection only for a standalone call; with a transaction, the connection
			' belongs to that transaction and must stay open.
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Sub
	
#End Region
	
#Region "Update Overloads"
	''' <summary>
	''' Updates the row identified by the entity's PercentId on the default connection.
	''' </summary>
	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage) As Integer
		
		Return Update(rp_banksavingpercentage, Nothing, Nothing, String.Empty)
		
	End Function
	
	''' <summary>
	''' Passes Nothing as criteria, so the row is still found by PercentId, now inside the caller's
	''' transaction.
	''' </summary>
	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction) As Integer

		Return Update(rp_banksavingpercentage, Nothing, transaction, String.Empty)

	End Function

	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Return Update(rp_banksavingpercentage, Nothing, transaction, connectionStringName)

	End Function

	''' <summary>
	''' Updates every row matching criteria instead of the entity's key; PercentId is then neither
	''' used nor required.
	''' </summary>
	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal criteria As String) As Integer		
		
		Return Update(rp_banksavingpercentage, criteria, Nothing, String.Empty)
		
	End Function

	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		
		Return Update(rp_banksavingpercentage, criteria, Nothing, connectionStringName)
		
	End Function
	
	Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer		
		
		Return Update(rp_banksavingpercentage, criteria, transaction, String.Empty)
		
	End Function

    ''' <summary>
    ''' Only fields the entity carries are written. No value (or Nothing for strings) leaves the
    ''' column unchanged, while Int32.MinValue or DateTime.MinValue sets it to NULL. Returns the
    ''' number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder
		' Each field adds ", " before its clause unless the builder is still empty, which gives a
		' comma-separated list with no leading comma.
		If rp_banksavingpercentage.ReportId.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ReportId = {0}", db.BuildParameterName("ReportId"))
		End If
		If Not (rp_banksavingpercentage.ReportItemCode Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ReportItemCode = {0}", db.BuildParameterName("ReportItemCode"))
		End If
		If rp_banksavingpercentage.GroupId.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("GroupId = {0}", db.BuildParameterName("GroupId"))
		End If
		If Not (rp_banksavingpercentage.GroupCode Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("GroupCode = {0}", db.BuildParameterName("GroupCode"))
		End If
		' Date clauses are added whenever a value is present, MinValue included; the parameter
		' section then sends DBNull for MinValue.
		If rp_banksavingpercentage.ApplicableDate.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
		End If
		If Not (rp_banksavingpercentage.PercentageType Is Nothing) Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("PercentageType = {0}", db.BuildParameterName("PercentageType"))
		End If
		If rp_banksavingpercentage.PercentageValue.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("PercentageValue = {0}", db.BuildParameterName("PercentageValue"))
		End If
		If rp_banksavingpercentage.CreatedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		If rp_banksavingpercentage.CreatedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If rp_banksavingpercentage.LastModifiedBy.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If rp_banksavingpercentage.LastModifiedOn.HasValue Then
			If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
				sqlCommand.Append(", ")
			End If
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		' If no field was set, returns 0 without opening a connection or running any SQL.
		If sqlCommand.Length = 0 Then
			Return 0
		End If
		' With no criteria, the row is found by the entity's PercentId. Otherwise the criteria
		' text goes after WHERE exactly as given and may match many rows.
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat("  where  PercentId = {0}", db.BuildParameterName("PercentId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If

		' The prefix is inserted last because only after the field checks is it known whether any
		' SET clause exists. For example, with only ReportId and GroupCode set and no criteria,
		' the result is "update rp_BankSavingPercentage set ReportId = …, GroupCode = …  where
		' PercentId = …".
		sqlCommand.Insert(0, "update rp_BankSavingPercentage set ")

		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		' Parameters are added under exactly the same conditions as their SET clauses above, so
		' the two blocks must change together; a placeholder with no matching parameter fails when
		' the command runs.
		If rp_banksavingpercentage.ReportId.HasValue Then
			' Int32.MinValue means "set NULL". For example, GroupId = Int32.MinValue produces
			' GroupId = NULL, while a GroupId with no value leaves the column untouched.
			If (rp_banksavingpercentage.ReportId.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, rp_banksavingpercentage.ReportId)
			End If
		End If
		' Strings have no NULL marker: Nothing skips the column, and any other value, an empty
		' string included, is written.
		If Not (rp_banksavingpercentage.ReportItemCode Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("ReportItemCode"), DbType.String, rp_banksavingpercentage.ReportItemCode)
		End If
		If rp_banksavingpercentage.GroupId.HasValue Then
			If (rp_banksavingpercentage.GroupId.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("GroupId"), DbType.Int32, rp_banksavingpercentage.GroupId)
			End If
		End If
		If Not (rp_banksavingpercentage.GroupCode Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("GroupCode"), DbType.String, rp_banksavingpercentage.GroupCode)
		End If
		If rp_banksavingpercentage.ApplicableDate.HasValue Then
			If (rp_banksavingpercentage.ApplicableDate.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, rp_banksavingpercentage.ApplicableDate)
			End If
		End If
		If Not (rp_banksavingpercentage.PercentageType Is Nothing) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PercentageType"), DbType.String, rp_banksavingpercentage.PercentageType)
		End If
		If rp_banksavingpercentage.PercentageValue.HasValue Then
			If (rp_banksavingpercentage.PercentageValue.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("PercentageValue"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("PercentageValue"), DbType.Int32, rp_banksavingpercentage.PercentageValue)
			End If
		End If
		If rp_banksavingpercentage.CreatedBy.HasValue Then
			If (rp_banksavingpercentage.CreatedBy.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, rp_banksavingpercentage.CreatedBy)
			End If
		End If
		If rp_banksavingpercentage.CreatedOn.HasValue Then
			If (rp_banksavingpercentage.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, rp_banksavingpercentage.CreatedOn)
			End If
		End If
		If rp_banksavingpercentage.LastModifiedBy.HasValue Then
			If (rp_banksavingpercentage.LastModifiedBy.Value = Int32.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, rp_banksavingpercentage.LastModifiedBy)
			End If
		End If
		If rp_banksavingpercentage.LastModifiedOn.HasValue Then
			If (rp_banksavingpercentage.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
				db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, rp_banksavingpercentage.LastModifiedOn)
			End If
		End If
		' The key parameter is added only when the WHERE clause above refers to it.
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PercentId"), DbType.Int32, rp_banksavingpercentage.PercentId)
		End If

		Try

			If transaction Is Nothing Then
				' ExecuteNonQuery returns the rows affected; 0 means no row matched the key or
				' criteria.
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If

		Catch ex As Exception
            Throw ex

		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try

	End Function
	
#End Region
	
#Region "Delete Overloads"
	
	''' <summary>
	''' Deletes the row whose PercentId matches the entity, using the default connection.
	''' </summary>
	Public Shared Function Delete(ByVal rp_banksavingpercentage As rp_BankSavingPercentage) As Integer		
		
		Return Delete(rp_banksavingpercentage, Nothing, Nothing, String.Empty)
		
	End Function
	
	
	Public Shared Function Delete(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction) As Integer		
		
		Return Delete(rp_banksavingpercentage, Nothing, transaction, String.Empty)
		
	End Function
	
	
	Public Shared Function Delete(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer		
		
		Return Delete(rp_banksavingpercentage, Nothing, transaction, connectionStringName)
		
	End Function
	
	''' <summary>
	''' The criteria overloads pass Nothing for the entity because the WHERE clause comes entirely
	''' from the criteria text.
	''' </summary>
	Public Shared Function Delete(ByVal criteria As String) As Integer				
		
		Return Delete(Nothing, criteria, Nothing, String.Empty)
		
	End Function
	
	Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
		
	End Function
	
	Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer		
		
		Return Delete(Nothing, criteria, transaction, String.Empty)
		
	End Function		
	
	''' <summary>
	''' The entity is read only when criteria is empty, to supply PercentId. Returns the number of
	''' rows deleted.
	''' </summary>
	Public Shared Function Delete(ByVal rp_banksavingpercentage As rp_BankSavingPercentage, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer		
		
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dbCommand As DbCommand
		Dim sqlCommand As New StringBuilder
		
		sqlCommand.AppendFormat("delete from rp_BankSavingPercentage")
		' With no criteria, exactly one row is targeted by key. Otherwise the criteria text is
		' placed after WHERE verbatim.
		If String.IsNullOrEmpty(criteria) Then
			sqlCommand.AppendFormat(" where PercentId =  {0}", db.BuildParameterName("PercentId"))
		Else
			sqlCommand.AppendFormat(" where {0}", criteria)
		End If
		
		dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
		If String.IsNullOrEmpty(criteria) Then
			db.AddInParameter(dbCommand, db.BuildParameterName("PercentId"), DbType.Int32, rp_banksavingpercentage.PercentId)
		End If
		
		Try
			
			If transaction Is Nothing Then
				' Without a transaction, the Database object opens and uses its own connection;
				' the Finally block below closes it if it is still open.
				Return db.ExecuteNonQuery(dbCommand)
			Else
				Return db.ExecuteNonQuery(dbCommand, transaction)
			End If
			
		Catch ex As Exception
			Throw ex
			
		Finally
			If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
				dbCommand.Connection.Close()
			End If
		End Try
		
	End Function
			
#End Region
	
#Region "Retrieve Overloads"
	
	''' <summary>
	''' An empty criteria returns every row. Otherwise the text is appended after WHERE as given, so
	''' it must be a valid SQL predicate over this table's columns.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rp_BankSavingPercentage)
		
		Dim sqlQuery As String = "select * from rp_BankSavingPercentage"
		
		If Not String.IsNullOrEmpty(criteria) Then
			sqlQuery += " where " + criteria
		End If
		
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim dataReader As DbDataReader = Nothing
		
		Try
			
			' ExecuteReader's result is cast to DbDataReader so BuildList can read columns by
			' name.
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
			' BuildList reads the reader to the end before the Finally block closes it, so the
			' returned list holds no open resources.
			Return BuildList(dataReader)
			
		Catch ex As Exception
			Throw ex
			
		Finally
			
			' The reader is Nothing if ExecuteReader threw, so it is checked before closing.
			If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
				dataReader.Close()
			End If
			
		End Try
		
	End Function
	
	''' <summary>
	''' Returns all rows on the default connection.
	''' </summary>
	Public Shared Function Retrieve() As List(Of rp_BankSavingPercentage)		
		
		Return Retrieve(String.Empty, String.Empty)
		
	End Function
	
	Public Shared Function Retrieve(ByVal criteria As String) As List(Of rp_BankSavingPercentage)		
		
		Return Retrieve(criteria, String.Empty)
		
	End Function
			
	''' <summary>
	''' Formats the key into criteria, so 42 becomes "PercentId = 42". Returns Nothing when no row
	''' matches, and the first row returned otherwise.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal percentid As Integer, ByVal connectionStringName As String) As rp_BankSavingPercentage		
		
		Dim collList As List(Of rp_BankSavingPercentage) = Retrieve(String.Format("PercentId = {0}", percentid), connectionStringName)
		If collList.Count = 0 Then
			Return Nothing
		End If
		Return collList.Item(0)

	End Function
	
	''' <summary>
	''' Key lookup on the default connection.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal percentid As Integer) As rp_BankSavingPercentage				
		
		Return RetrieveByKey(percentid, String.Empty)
		
	End Function
#End Region
	
#Region "Construct Entity"
	
	''' <summary>
	''' Reads each column by name, so every listed column must exist in the result set. A DBNull
	''' column leaves that property at the default the entity's constructor gives it.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of rp_BankSavingPercentage)
		
		Dim list As New List(Of rp_BankSavingPercentage)
        Dim obj As rp_BankSavingPercentage
						
		' Makes one new entity per row and appends it in the order the reader returns rows.
		While dataReader.Read()
		
		obj = New rp_BankSavingPercentage()
		
		' Each column is tested for DBNull before conversion, because CInt, CStr and CDate cannot
		' convert DBNull.
		If Not IsDBNull(dataReader("PercentId")) Then
			obj.PercentId = CInt(dataReader("PercentId"))
		End If
		If Not IsDBNull(dataReader("ReportId")) Then
			obj.ReportId = CInt(dataReader("ReportId"))
		End If
		If Not IsDBNull(dataReader("ReportItemCode")) Then
			obj.ReportItemCode = CStr(dataReader("ReportItemCode"))
		End If
		If Not IsDBNull(dataReader("GroupId")) Then
			obj.GroupId = CInt(dataReader("GroupId"))
		End If
		If Not IsDBNull(dataReader("GroupCode")) Then
			obj.GroupCode = CStr(dataReader("GroupCode"))
		End If
		If Not IsDBNull(dataReader("ApplicableDate")) Then
			obj.ApplicableDate = CDate(dataReader("ApplicableDate"))
		End If
		If Not IsDBNull(dataReader("PercentageType")) Then
			obj.PercentageType = CStr(dataReader("PercentageType"))
		End If
		If Not IsDBNull(dataReader("PercentageValue")) Then
			obj.PercentageValue = CInt(dataReader("PercentageValue"))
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
		
		list.Add(obj)
		End While
		
		Return list
		
	End Function
#End Region

#Region "ToList Overloads"
    ''' <summary>
    ''' Reflection mapping: every public property of the entity must have a column of the same name
    ''' in the table, or the row lookup throws. Returns Nothing, not an empty list, when the table
    ''' has no rows.
    ''' </summary>
    Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rp_BankSavingPercentage)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim list As New List(Of rp_BankSavingPercentage)
        Dim obj As rp_BankSavingPercentage = New rp_BankSavingPercentage()

        ' The property list is read once and reused for every row.
        Dim properties() As PropertyInfo = obj.[GetType]().GetProperties()

        Dim i As Integer = 0
        While i < dt.Rows.Count
            Dim dr As DataRow = dt.Rows(i)
            obj = New rp_BankSavingPercentage()
            For Each [property] As PropertyInfo In properties

                ' DBNull becomes Nothing. Any other value is assigned unchanged through SetValue,
                ' so its runtime type must be assignable to the property's type, for example an
                ' Int32 value into a Nullable(Of Integer) property.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(obj, Nothing, Nothing)
                Else
                    [property].SetValue(obj, dr([property].Name), Nothing)
                End If
            Next
            list.Add(obj)
            i += 1
        End While

        obj = Nothing
        properties = Nothing

        Return list
    End Function
#End Region

#Region "ToDataTable Overloads"
    ''' <summary>
    ''' Builds a DataTable with one column per public property, taken from the first item's type,
    ''' and one row per item. Returns Nothing for an empty list.
    ''' </summary>
    Public Overloads Shared Function ToDataTable(ByVal rp_banksavingpercentageList As List(Of rp_BankSavingPercentage)) As DataTable
        If rp_banksavingpercentageList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As PropertyInfo = rp_banksavingpercentageList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < properties.Length
            Dim [property] As PropertyInfo = properties(i)
            ' For a generic property type such as Nullable(Of Int32), its name
            ' "System.Nullable`1[System.Int32]" is cut from the first "[" and stripped of brackets
            ' to give "System.Int32". Type.GetType then resolves it without throwing and ignoring
            ' case, so the column uses the underlying type.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < rp_banksavingpercentageList.Count
            Dim t As rp_BankSavingPercentage = rp_banksavingpercentageList(i)
            dr = dt.NewRow()
            For Each [property] As PropertyInfo In properties
                ' A property that is Nothing is stored as DBNull, because a DataRow field cannot
                ' hold Nothing.
                If [property].GetValue(t, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(t, Nothing)
                End If
            Next
            ' Each row is added after all its fields are filled, so rows follow the list's order.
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
