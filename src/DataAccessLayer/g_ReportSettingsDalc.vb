Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Maps g_ReportSettings objects to rows of the g_ReportSettings table through shared methods that
''' build parameterized SQL text at run time. Each operation has short overloads that fill in
''' defaults and forward to one full method taking the object, an optional criteria string, an
''' optional DbTransaction and an optional connection string name. An empty name selects
''' ConfigManager.ConnectionStringName. When a transaction is passed the caller owns its connection;
''' otherwise the method closes the connection afterwards. Reads go through Retrieve into BuildList,
''' and two reflection helpers convert lists to and from DataTable by matching property names to
''' column names.
''' </summary>
Public Class g_ReportSettingsDalc
	#Region "Insert Methods"

	    ''' <summary>
	    ''' The overloads without a ByRef ReportId pass a literal 0, so the identity generated for
	    ''' the new row is not handed back to the caller; only the overloads taking ReportId receive
	    ''' it.
	    ''' </summary>
	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings)

	        ' Passes Nothing for the transaction and an empty connection string name, which the
	        ' full overload turns into the configured default.
	        Insert(g_reportsettings, Nothing, String.Empty, 0)

	    End Sub

	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, connectionStringName as String)

	        Insert(g_reportsettings, Nothing, connectionStringName, 0)

	    End Sub

	    ''' <summary>
	    ''' ReportId is passed ByRef through to the full overload, so after the call it holds the
	    ''' identity the database generated for the inserted row; its value on entry is ignored.
	    ''' </summary>
	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, ByRef ReportId as Integer)

	        Insert(g_reportsettings, Nothing, String.Empty, ReportId)

	    End Sub

	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, connectionStringName as String, ByRef ReportId as Integer)

	        Insert(g_reportsettings, Nothing, connectionStringName, ReportId)

	    End Sub

	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, transaction as DbTransaction , ByRef ReportId as Integer)

	        Insert(g_reportsettings, transaction, String.Empty, ReportId)

	    End Sub

	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, transaction as DbTransaction, connectionStringName as String)

	        Insert(g_reportsettings, transaction, connectionStringName, 0)

	    End Sub

	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, transaction as DbTransaction)

	        Insert(g_reportsettings, transaction, String.Empty, 0)

	    End Sub

	    ''' <summary>
	    ''' Inserts one row with every column except ReportId and writes the new identity into
	    ''' ReportId. The column list, the values list and the parameters added below must name the
	    ''' same columns. BuildParameterName is used both in the SQL text and in AddInParameter, so
	    ''' the names match for whichever provider the Database wraps.
	    ''' </summary>
	    Public Shared Sub Insert(g_reportsettings as g_ReportSettings, transaction as DbTransaction, connectionStringName as String, ByRef ReportId as Integer)

	        Dim db As Database
	        ' An empty or Nothing name falls back to the configured default connection string
	        ' name; Update, Delete and Retrieve repeat the same rule.
	        If (String.IsNullOrEmpty(connectionStringName)) Then
	            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            db = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If
	        Dim dbCommand as DbCommand

	        Dim sqlCommand As New StringBuilder()
	        sqlCommand.Append("insert into g_ReportSettings(")
	            sqlCommand.Append("[ModuleId], [ParentReportId], [MenuCaption], [Heading], [Description], [MelleLioReportNo], [BankReportNo], [NavigateUrl], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [SequenceNumber]")
	        sqlCommand.Append(") values( ")
	        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ModuleId"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ParentReportId"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MenuCaption"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Heading"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Description"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("MelleLioReportNo"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("BankReportNo"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("NavigateUrl"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IsActive"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
	            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SequenceNumber"))
	        sqlCommand.Append(")")
	        
	        ' scope_identity() runs in the same batch as the insert, so ExecuteScalar below
	        ' returns the identity created by this statement's scope rather than one made by a
	        ' trigger or by another session.
	        sqlCommand.Append(" select scope_identity()")

	        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

	        ' paramValue is reused for every column, and each block below assigns it just before
	        ' the matching AddInParameter, so a block's assignment and its Add call must stay
	        ' together and in that order.
	        Dim paramValue As Object

	        ' A nullable field without a value is sent as DBNull so the column receives NULL.
	        ' Insert has no Integer.MinValue check, unlike Update, so a field holding
	        ' Integer.MinValue is stored as that number.
	        If g_reportsettings.ModuleId.HasValue Then 
	            paramValue = g_reportsettings.ModuleId
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, paramValue)
	        If g_reportsettings.ParentReportId.HasValue Then 
	            paramValue = g_reportsettings.ParentReportId
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, paramValue)
	         ' A Nothing string becomes NULL, while an empty string is sent and stored as an empty
	         ' string.
	         If Not (g_reportsettings.MenuCaption Is Nothing) Then
	            paramValue = g_reportsettings.MenuCaption
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("MenuCaption"), DbType.String, paramValue)
	         If Not (g_reportsettings.Heading Is Nothing) Then
	            paramValue = g_reportsettings.Heading
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("Heading"), DbType.String, paramValue)
	         If Not (g_reportsettings.Description Is Nothing) Then
	            paramValue = g_reportsettings.Description
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, paramValue)
	         If Not (g_reportsettings.MelleLioReportNo Is Nothing) Then
	            paramValue = g_reportsettings.MelleLioReportNo
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("MelleLioReportNo"), DbType.String, paramValue)
	         If Not (g_reportsettings.BankReportNo Is Nothing) Then
	            paramValue = g_reportsettings.BankReportNo
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("BankReportNo"), DbType.String, paramValue)
	         If Not (g_reportsettings.NavigateUrl Is Nothing) Then
	            paramValue = g_reportsettings.NavigateUrl
	        Else 
	            paramValue = DBNull.Value
	        End If
	        
	            db.AddInParameter(dbCommand, db.BuildParameterName("NavigateUrl"), DbType.String, paramValue)
	        If g_reportsettings.IsActive.HasValue Then 
	            paramValue = g_reportsettings.IsActive
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, paramValue)
	        If g_reportsettings.CreatedBy.HasValue Then 
	            paramValue = g_reportsettings.CreatedBy
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
	        ' A date equal to DateTime.MinValue is treated like a missing date and stored as NULL,
	        ' just as when CreatedOn has no value at all.
	        If g_reportsettings.CreatedOn.HasValue AndAlso g_reportsettings.CreatedOn.Value <> DateTime.MinValue Then 
	            paramValue = g_reportsettings.CreatedOn
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
	        If g_reportsettings.LastModifiedBy.HasValue Then 
	            paramValue = g_reportsettings.LastModifiedBy
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
	        If g_reportsettings.LastModifiedOn.HasValue AndAlso g_reportsettings.LastModifiedOn.Value <> DateTime.MinValue Then 
	            paramValue = g_reportsettings.LastModifiedOn
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
	        If g_reportsettings.SequenceNumber.HasValue Then 
	            paramValue = g_reportsettings.SequenceNumber
	        Else 
	            paramValue = DBNull.Value
	        End If


	            db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNumber"), DbType.Int32, paramValue)


	        ' Without a transaction, ExecuteScalar runs on a connection the Database obtains
	        ' itself. With one, it runs on the transaction's connection, so the insert commits or
	        ' rolls back together with the caller's other work. The scalar result is converted
	        ' with CInt before being stored in ReportId.
	        Try
	            If transaction Is Nothing Then
	                ReportId = CInt(db.ExecuteScalar(dbCommand))
	            Else
	                ReportId = CInt(db.ExecuteScalar(dbCommand, transaction))
	            End If

	        Catch ex as Exception
	            Throw ex
	        Finally
	            ' Only the no-transaction case closes the connection here; a transaction's
	            ' connection must stay open until the caller commits or rolls back.
	            If transaction Is Nothing Then
	                If ((Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
	                    dbCommand.Connection.Close()
	                End If
	            End If
	        End Try

	    End Sub

	#End Region

	#Region "Update Methods"

	    ''' <summary>
	    ''' These overloads pass Nothing as criteria, so the row to change is chosen by the object's
	    ''' ReportId.
	    ''' </summary>
	    Public Shared Function Update(g_reportsettings as g_ReportSettings) As Integer

	        Return Update(g_reportsettings, Nothing, Nothing, String.Empty)

	    End Function

	    Public Shared Function Update(g_reportsettings as g_ReportSettings, transaction as DbTransaction) As Integer

	        Return Update(g_reportsettings, Nothing, transaction, String.Empty)

	    End Function

	    Public Shared Function Update(g_reportsettings as g_ReportSettings, transaction as DbTransaction, connectionStringName as String) As Integer

	        Return Update(g_reportsettings, Nothing, transaction, connectionStringName)

	    End Function

	    ''' <summary>
	    ''' criteria is SQL text placed after "where" in place of the ReportId match, so one call
	    ''' may change many rows. For example, criteria "ModuleId = 3" applies the same SET list to
	    ''' every row of that module.
	    ''' </summary>
	    Public Shared Function Update(g_reportsettings as g_ReportSettings, criteria as String) As Integer

	        Return Update(g_reportsettings, criteria, Nothing, String.Empty)

	    End Function

	    Public Shared Function Update(g_reportsettings as g_ReportSettings, criteria as String, connectionStringName as String) As Integer

	        Return Update(g_reportsettings, criteria, Nothing, connectionStringName)

	    End Function

	    Public Shared Function Update(g_reportsettings as g_ReportSettings, criteria as String, transaction as DbTransaction) as Integer

	        Return Update(g_reportsettings, criteria, transaction, String.Empty)

	    End Function

	    ''' <summary>
	    ''' Builds a partial update: only fields that have a value (nullables with HasValue, strings
	    ''' that are not Nothing) enter the SET list, so fields left as Nothing keep their stored
	    ''' values. To store NULL, set an Integer field to Integer.MinValue or a date to
	    ''' DateTime.MinValue; strings and IsActive cannot be cleared this way. Returns the number
	    ''' of rows affected, or 0 when no field was set.
	    ''' </summary>
	    Public Shared Function Update(g_reportsettings as g_ReportSettings, criteria as String, transaction as DbTransaction, connectionStringName as String) as Integer

	        Dim db As Database
	        If (String.IsNullOrEmpty(connectionStringName)) Then
	            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            db = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If

	        Dim dbCommand as DbCommand
	        
	        Dim sqlCommand As New StringBuilder()
	        ' Each block writes ", " only when the builder already holds text, so the first
	        ' present field has no leading comma. For example, with only ModuleId and Heading set
	        ' the list becomes "ModuleId = p1, Heading = p2", where p1 and p2 are the built
	        ' parameter names.
	        If (g_reportsettings.ModuleId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("ModuleId = {0}", db.BuildParameterName("ModuleId"))
	        End If
	        If (g_reportsettings.ParentReportId.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("ParentReportId = {0}", db.BuildParameterName("ParentReportId"))
	        End If
	        If Not (g_reportsettings.MenuCaption Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("MenuCaption = {0}", db.BuildParameterName("MenuCaption"))
	        End If
	        If Not (g_reportsettings.Heading Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("Heading = {0}", db.BuildParameterName("Heading"))
	        End If
	        If Not (g_reportsettings.Description Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("Description = {0}", db.BuildParameterName("Description"))
	        End If
	        If Not (g_reportsettings.MelleLioReportNo Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("MelleLioReportNo = {0}", db.BuildParameterName("MelleLioReportNo"))
	        End If
	        If Not (g_reportsettings.BankReportNo Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("BankReportNo = {0}", db.BuildParameterName("BankReportNo"))
	        End If
	        If Not (g_reportsettings.NavigateUrl Is Nothing) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("NavigateUrl = {0}", db.BuildParameterName("NavigateUrl"))
	        End If
	        If (g_reportsettings.IsActive.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
	        End If
	        If (g_reportsettings.CreatedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
	        End If
	        ' The date enters the SET list even when it equals DateTime.MinValue; the parameter
	        ' block below then sends DBNull for that case, which clears the column.
	        If (g_reportsettings.CreatedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
	        End If
	        If (g_reportsettings.LastModifiedBy.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
	        End If
	        If (g_reportsettings.LastModifiedOn.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
	        End If
	        If (g_reportsettings.SequenceNumber.HasValue) Then
				If (Not String.IsNullOrEmpty(sqlCommand.ToString())) Then
	                sqlCommand.Append(", ")
	            End If
	        	sqlCommand.AppendFormat("SequenceNumber = {0}", db.BuildParameterName("SequenceNumber"))
	        End If

			' With no field set, the method returns 0 before any statement is created, so no
			' connection is opened.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Without criteria the row is matched by ReportId, whose parameter is added after all
			' the SET parameters; the doubled spaces make no difference to the SQL.
			If (String.IsNullOrEmpty(criteria)) Then
	        	sqlCommand.AppendFormat("  where  ReportId = {0}", db.BuildParameterName("ReportId"))
	        Else
		        sqlCommand.AppendFormat(" where {0}", criteria)
	     	End If

	        ' "update ... set " is inserted at the front only now, because the checks above test
	        ' whether the builder is empty to decide where commas go.
	        sqlCommand.Insert(0, "update g_ReportSettings set ")
	        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

	        
	        ' Parameters are added under exactly the same conditions as the SET entries above, so
	        ' every name in the text has one matching parameter; adding a field to one list but
	        ' not the other breaks the command. Integer.MinValue is sent as DBNull here.
	        If (g_reportsettings.ModuleId.HasValue) Then
	            If (g_reportsettings.ModuleId.Value = Integer.MinValue) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("ModuleId"), DbType.Int32, g_reportsettings.ModuleId)
	            End If
			End If
	        If (g_reportsettings.ParentReportId.HasValue) Then
	            If (g_reportsettings.ParentReportId.Value = Integer.MinValue) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("ParentReportId"), DbType.Int32, g_reportsettings.ParentReportId)
	            End If
			End If
	        If Not (g_reportsettings.MenuCaption Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("MenuCaption"), DbType.String, g_reportsettings.MenuCaption)
	        End If
	        If Not (g_reportsettings.Heading Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("Heading"), DbType.String, g_reportsettings.Heading)
	        End If
	        If Not (g_reportsettings.Description Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("Description"), DbType.String, g_reportsettings.Description)
	        End If
	        If Not (g_reportsettings.MelleLioReportNo Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("MelleLioReportNo"), DbType.String, g_reportsettings.MelleLioReportNo)
	        End If
	        If Not (g_reportsettings.BankReportNo Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("BankReportNo"), DbType.String, g_reportsettings.BankReportNo)
	        End If
	        If Not (g_reportsettings.NavigateUrl Is Nothing) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("NavigateUrl"), DbType.String, g_reportsettings.NavigateUrl)
	        End If
	        ' Boolean has no sentinel value, so Update can set IsActive to true or false but never
	        ' to NULL.
	        If (g_reportsettings.IsActive.HasValue) Then
	            
	                db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, g_reportsettings.IsActive)
			End If
	        If (g_reportsettings.CreatedBy.HasValue) Then
	            If (g_reportsettings.CreatedBy.Value = Integer.MinValue) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, g_reportsettings.CreatedBy)
	            End If
			End If
	        ' A date equal to DateTime.MinValue clears the column to NULL; any other date is
	        ' written as given.
	        If (g_reportsettings.CreatedOn.HasValue) Then
	            If (g_reportsettings.CreatedOn.Value =  DateTime.MinValue ) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_reportsettings.CreatedOn)
	            End If
			End If
	        If (g_reportsettings.LastModifiedBy.HasValue) Then
	            If (g_reportsettings.LastModifiedBy.Value = Integer.MinValue) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_reportsettings.LastModifiedBy)
	            End If
			End If
	        If (g_reportsettings.LastModifiedOn.HasValue) Then
	            If (g_reportsettings.LastModifiedOn.Value =  DateTime.MinValue ) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_reportsettings.LastModifiedOn)
	            End If
			End If
	        If (g_reportsettings.SequenceNumber.HasValue) Then
	            If (g_reportsettings.SequenceNumber.Value = Integer.MinValue) Then
	                db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNumber"), DbType.Int32, DBNull.Value)
	            Else
	                db.AddInParameter(dbCommand, db.BuildParameterName("SequenceNumber"), DbType.Int32, g_reportsettings.SequenceNumber)
	            End If
			End If	


			' ReportId is read from the object only when no criteria is given; with criteria, the
			' object's ReportId is ignored.
			If (String.IsNullOrEmpty(criteria)) Then
		        db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, g_reportsettings.ReportId)
		     End If

	        ' Returns the affected row count from ExecuteNonQuery, which is 0 when no row matches
	        ' the ReportId or the criteria.
	        Try
	            If transaction Is Nothing Then
	                Return db.ExecuteNonQuery(dbCommand)
	            Else
	                Return db.ExecuteNonQuery(dbCommand, transaction)
	            End If
	        Catch ex as Exception
	            Throw ex
	        Finally
	            If transaction Is Nothing Then
	                If ((Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
	                    dbCommand.Connection.Close()
	                End If
	            End If
	        End Try
	    End Function

	#End Region

	#Region "Delete Method"

	    ''' <summary>
	    ''' These overloads delete by the object's ReportId, so the object passed must not be
	    ''' Nothing.
	    ''' </summary>
	    Public Shared Function Delete(g_reportsettings as g_ReportSettings) As Integer

	        Return Delete(g_reportsettings, Nothing, Nothing, String.Empty)

	    End Function

	    Public Shared Function Delete(g_reportsettings as g_ReportSettings, transaction as DbTransaction) as Integer

	        Return Delete(g_reportsettings, Nothing, transaction, String.Empty)

	    End Function

	    Public Shared Function Delete(g_reportsettings as g_ReportSettings, transaction as DbTransaction, connectionStringName as String) as Integer

	        Return Delete(g_reportsettings, Nothing, transaction, connectionStringName)

	    End Function
	    ''' <summary>
	    ''' The criteria overloads pass Nothing for the object, so criteria must not be empty: an
	    ''' empty criteria falls back to reading ReportId from that Nothing object, which throws a
	    ''' NullReferenceException.
	    ''' </summary>
	    Public Shared Function Delete(criteria as String) As Integer

	        Return Delete(Nothing, criteria, Nothing, String.Empty)

	    End Function

	    Public Shared Function Delete(criteria as String, connectionStringName as String) As Integer

	        Return Delete(Nothing, criteria, Nothing, connectionStringName)

	    End Function

	    Public Shared Function Delete(criteria as String, transaction as DbTransaction) As Integer
	        Return Delete(Nothing, criteria, transaction, String.Empty)

	    End Function


	    ''' <summary>
	    ''' Deletes the rows matching criteria, or, when criteria is empty, the one row whose
	    ''' ReportId equals the object's, and returns the count of rows removed. The same emptiness
	    ''' test is applied when building the text and when adding the parameter, so the ReportId
	    ''' parameter exists exactly when the text refers to it.
	    ''' </summary>
	    Public Shared Function Delete(g_reportsettings as g_ReportSettings , criteria as String, transaction as DbTransaction, connectionStringName as String) As Integer

	        Dim db As Database
	        If (String.IsNullOrEmpty(connectionStringName)) Then
	            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            db = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If


	        Dim dbCommand as DbCommand

	        Dim sqlCommand As New StringBuilder()
	        sqlCommand.AppendFormat("delete from g_ReportSettings")


	        If (String.IsNullOrEmpty(criteria)) Then
	            sqlCommand.AppendFormat(" where ReportId =  {0}", db.BuildParameterName("ReportId"))

	        Else
	            sqlCommand.AppendFormat(" where {0}", criteria)
	        End If

	        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

	        If (String.IsNullOrEmpty(criteria)) Then
	            db.AddInParameter(dbCommand, db.BuildParameterName("ReportId"), DbType.Int32, g_reportsettings.ReportId)

	        End If
	        

	        Try
	            If transaction is Nothing then
	                Return db.ExecuteNonQuery(dbCommand)
	            Else
	                Return db.ExecuteNonQuery(dbCommand, transaction)
	        End If
	        Catch ex as Exception
	            Throw ex
	        Finally
	          If transaction Is Nothing Then
	                If ((Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
	                    dbCommand.Connection.Close()
	                End If
	            End If
	        End Try
	    End Function

	#End Region

	#Region "Retrieve Methods"

	    ''' <summary>
	    ''' Runs "select *", placing criteria after "where" when it is given, and hands the reader
	    ''' to BuildList; an empty criteria returns every row. The Finally block closes the reader
	    ''' even when BuildList throws partway through the rows.
	    ''' </summary>
	    Public Shared Function Retrieve(criteria as String , connectionStringName as String) As List(Of g_ReportSettings)

	        Dim sqlStatement As String  = "select * from g_ReportSettings"

	        if (Not String.IsNullOrEmpty(criteria)) Then
	            sqlStatement = sqlStatement & " where " & criteria
	        End If

	        Dim db As Database
	        If (String.IsNullOrEmpty(connectionStringName)) Then
	            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
	        Else
	            db = DatabaseFactory.CreateDatabase(connectionStringName)
	        End If

	        Dim dataReader as DbDataReader = Nothing

	        Try
	            dataReader = db.ExecuteReader(CommandType.Text, sqlStatement)
	            Return BuildList(dataReader)
	        Catch ex as Exception
	            Throw ex
	        Finally
	            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
	                dataReader.Close()
	            End If
	        End Try
	    End Function

	    Public Shared Function Retrieve() As List(Of g_ReportSettings)

	        Return Retrieve(String.Empty,String.Empty)

	    End Function

	    Public Shared Function Retrieve(criteria as String) As List(Of g_ReportSettings)
	        
	        Return Retrieve(criteria, String.Empty)

	    End Function

	    ''' <summary>
	    ''' Formats the integer key into criteria (reportid 42 gives "ReportId = 42"), then returns
	    ''' the first matching object, or Nothing when no row matches.
	    ''' </summary>
	    Public Shared Function RetrieveByKey(reportid as Integer, connectionStringName as String) As g_ReportSettings

	        Dim objects As List(Of g_ReportSettings) = Retrieve(String.Format("ReportId = {0}", reportid), connectionStringName)
	        If (objects.Count = 0) Then
	            Return Nothing
	        End If

	        Return objects(0)

	    End Function

	    Public Shared Function RetrieveByKey(reportid as Integer) As g_ReportSettings
	        Return RetrieveByKey(reportid, String.Empty)

	    End Function


	    ''' <summary>
	    ''' Builds one new g_ReportSettings per row read and looks up each column by name, so the
	    ''' result set must contain every column named below or the reader's indexer throws. A NULL
	    ''' column leaves that property as the constructor set it. List order follows the reader's
	    ''' row order.
	    ''' </summary>
	    Private Shared Function BuildList(dataReader as DbDataReader) As List(Of g_ReportSettings)
	        
	        Dim objects as New List(Of g_ReportSettings)()

	        ' Read advances until the result set is exhausted, so an empty result gives an empty
	        ' list, whereas ToListOfObjects returns Nothing for zero rows.
	        Do While dataReader.Read()
	            Dim tempg_ReportSettings As New g_ReportSettings()


	            ' CInt, CStr, CBool and CDate convert the provider values; a value that cannot
	            ' convert throws and stops building the whole list.
	            If Not IsDBNull(dataReader("ReportId")) Then 
	                tempg_ReportSettings.ReportId = CInt(dataReader("ReportId"))
	            End If

	            If Not IsDBNull(dataReader("ModuleId")) Then 
	                tempg_ReportSettings.ModuleId = CInt(dataReader("ModuleId"))
	            End If

	            If Not IsDBNull(dataReader("ParentReportId")) Then 
	                tempg_ReportSettings.ParentReportId = CInt(dataReader("ParentReportId"))
	            End If

	            If Not IsDBNull(dataReader("MenuCaption")) Then 
	                tempg_ReportSettings.MenuCaption = CStr(dataReader("MenuCaption"))
	            End If

	            If Not IsDBNull(dataReader("Heading")) Then 
	                tempg_ReportSettings.Heading = CStr(dataReader("Heading"))
	            End If

	            If Not IsDBNull(dataReader("Description")) Then 
	                tempg_ReportSettings.Description = CStr(dataReader("Description"))
	            End If

	            If Not IsDBNull(dataReader("MelleLioReportNo")) Then 
	                tempg_ReportSettings.MelleLioReportNo = CStr(dataReader("MelleLioReportNo"))
	            End If

	            If Not IsDBNull(dataReader("BankReportNo")) Then 
	                tempg_ReportSettings.BankReportNo = CStr(dataReader("BankReportNo"))
	            End If

	            If Not IsDBNull(dataReader("NavigateUrl")) Then 
	                tempg_ReportSettings.NavigateUrl = CStr(dataReader("NavigateUrl"))
	            End If

	            If Not IsDBNull(dataReader("IsActive")) Then 
	                tempg_ReportSettings.IsActive = CBool(dataReader("IsActive"))
	            End If

	            If Not IsDBNull(dataReader("CreatedBy")) Then 
	                tempg_ReportSettings.CreatedBy = CInt(dataReader("CreatedBy"))
	            End If

	            If Not IsDBNull(dataReader("CreatedOn")) Then 
	                tempg_ReportSettings.CreatedOn = CDate(dataReader("CreatedOn"))
	            End If

	            If Not IsDBNull(dataReader("LastModifiedBy")) Then 
	                tempg_ReportSettings.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
	            End If

	            If Not IsDBNull(dataReader("LastModifiedOn")) Then 
	                tempg_ReportSettings.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
	            End If

	            If Not IsDBNull(dataReader("SequenceNumber")) Then 
	                tempg_ReportSettings.SequenceNumber = CInt(dataReader("SequenceNumber"))
	            End If


	            objects.Add(tempg_ReportSettings)
	        Loop 

	        Return objects

	    End Function

	    ''' <summary>
	    ''' Converts each DataTable row into a g_ReportSettings by matching every public property to
	    ''' a column of the same name. A table with zero rows returns Nothing, not an empty list, so
	    ''' callers must check for Nothing. Each property needs a matching column, or dr(p.Name)
	    ''' throws. Cell values go to SetValue as they are, so their types must suit the property
	    ''' types.
	    ''' </summary>
	    Public Shared Function ToListOfObjects(dt as DataTable) As List(Of g_ReportSettings)
	        
	        If dt.Rows.Count = 0 Then
	            Return Nothing
	        End If

	        Dim objects as New List(Of g_ReportSettings)()
	        Dim tempg_ReportSettings As New g_ReportSettings()
	        ' The property list is read once from a throwaway instance and reused for every row,
	        ' while a fresh object is created per row so that each list entry is distinct.
	        Dim properties As PropertyInfo() = tempg_ReportSettings.GetType().GetProperties()
	            

	        Dim dr As DataRow
	        for i As Integer = 0 To dt.Rows.Count - 1 
	            dr = dt.Rows(i)
	            tempg_ReportSettings = new g_ReportSettings()
	            For Each p As PropertyInfo In properties
	                ' A DBNull cell is turned into Nothing before SetValue, because DBNull cannot
	                ' be assigned to the typed properties.
	                If (dr(p.Name) Is DBNull.Value) Then
	                    p.SetValue(tempg_ReportSettings, Nothing, Nothing)
	                Else
	                    p.SetValue(tempg_ReportSettings, dr(p.Name), Nothing)
	                End If

	            Next 
	            objects.Add(tempg_ReportSettings)
	        Next i

	        tempg_ReportSettings = Nothing
	        properties = Nothing
	        Return objects
	    End Function

	    ''' <summary>
	    ''' Converts a list of g_ReportSettings into a DataTable with one column per public property
	    ''' and one row per object, the reverse of ToListOfObjects. An empty list returns Nothing,
	    ''' and the column set comes from the runtime type of the first element.
	    ''' </summary>
	    Public Shared Function ToDataTable(g_reportsettingsList as List(Of g_ReportSettings)) As DataTable

	        If g_reportsettingsList.Count = 0 Then
	            Return Nothing
	        End If

	        Dim properties as PropertyInfo() = g_reportsettingsList(0).GetType().GetProperties()

	        Dim dt As New DataTable()
	        for each p As PropertyInfo In properties
	            ' For a generic property type, the column type is taken from the text between the
	            ' brackets of the type's name. For example, a Nullable(Of Integer) prints as
	            ' System.Nullable`1[System.Int32]; the substring from "[" with the brackets
	            ' removed is System.Int32, which Type.GetType resolves without throwing and
	            ' ignoring case. DataColumn cannot hold a Nullable type, so the underlying type is
	            ' used and missing values go in as DBNull.
	            If (p.PropertyType.IsGenericType) Then
	                dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
	            Else
	                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
	            End If
	        Next

	        Dim dr As DataRow
	        Dim tempg_ReportSettings as g_ReportSettings
	        for i As Integer = 0 to g_reportsettingsList.Count - 1
	            tempg_ReportSettings = g_reportsettingsList(i)
	            dr = dt.NewRow()
	            For each p As PropertyInfo in properties
	                ' A property whose value is Nothing is stored as DBNull, since a DataRow cell
	                ' marks a missing value with DBNull rather than Nothing.
	                If (p.GetValue(tempg_ReportSettings, Nothing) Is Nothing) Then 
	                    dr(p.Name) = DBNull.Value 
	                Else 
	                    dr(p.Name) = p.GetValue(tempg_ReportSettings, Nothing)
	                End If
	            next
	            dt.Rows.Add(dr)
	        next

	        dr = Nothing
	        properties = Nothing
	        Return dt

	    End Function

	#End Region

End Class
End Namespace
