Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Data.SqlTypes
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports aDatacess = Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.DataAccessLayer
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the b_NPAClassMaster table. The overloads of Insert, Update and
''' Delete pass their defaults to one full-parameter method each. The Retrieve overloads pass theirs
''' to Retrieve(criteria, connectionStringName).
''' </summary>
Public Class b_NPAClassMasterDalc
#Region "Public Insert Methods"
	


    ''' <summary>
	''' Inserts a record into the b_NPAClassMaster table
	''' </summary> 
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster)
                ' The value is discarded here; it only gives the ByRef parameter of the full
                ' overload a variable to write to.
                Dim NPAClassMasterId As Integer=0
		' Nothing and String.Empty select the default path: no transaction, and the connection
		' string named by ConfigManager.ConnectionStringName.
		Insert(b_npaclassmaster, Nothing,String.Empty, NPAClassMasterId)
	End Sub
	''' <summary>
	''' Inserts a record into the b_NPAClassMaster table
	''' </summary> 	
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="connectionStringName">Name of the connection string</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster, connectionStringName As String)
                Dim NPAClassMasterId As Integer=0
		' Only the connection string differs from the default; the new identity value is still
		' written to a local and dropped.
		Insert(b_npaclassmaster, Nothing, connectionStringName, NPAClassMasterId)
	End Sub	
	''' <summary>
	''' Inserts a record into the b_NPAClassMaster table
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="NPAClassMasterId">NPAClassMasterId of the iserted row</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster, ByRef NPAClassMasterId As Integer)
		' The caller's variable receives the identity generated for the new row once the insert
		' has run.
		Insert(b_npaclassmaster, Nothing, String.Empty, NPAClassMasterId)
	End Sub
    	''' <summary>
	''' Inserts a record into the b_NPAClassMaster table
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
    ''' <param name="connectionStringName">Name of the connection string</param>
	''' <param name="NPAClassMasterId">NPAClassMasterId of the iserted row</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster,connectionStringName As String, ByRef NPAClassMasterId As Integer)
		Insert(b_npaclassmaster, Nothing, connectionStringName, NPAClassMasterId)
	End Sub	

		''' <summary>
	''' Inserts a record into the b_NPAClassMaster table
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	''' <param name="NPAClassMasterId">NPAClassMasterId of the iserted row</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster, transaction As DbTransaction, ByRef NPAClassMasterId As Integer)
		' With a transaction and an empty name, the database still comes from ConfigManager, so
		' the transaction must belong to a connection of that same database.
		Insert(b_npaclassmaster, transaction,String.Empty, NPAClassMasterId)
	End Sub	
    ''' <summary>
	''' Inserts a record into the b_NPAClassMaster table.
    ''' </summary>
    ''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
    ''' <param name="connectionStringName">Name of the connection string</param>
    Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster, transaction As DbTransaction,connectionStringName As string)
				Dim NPAClassMasterId As Integer=0
		' The caller gets no identity back from this overload even though the insert reads one.
		Insert(b_npaclassmaster, transaction,connectionStringName, NPAClassMasterId)
	End Sub
	''' <summary>
	''' Inserts a record into the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
	Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster, transaction As DbTransaction)
		Dim NPAClassMasterId As Integer=0
		Insert(b_npaclassmaster, transaction,string.Empty, NPAClassMasterId)
	End Sub

    ''' <summary>
	''' Inserts a record into the b_NPAClassMaster table. 
    ''' </summary>
    ''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>
    ''' <param name="connectionStringName">Name of the connection string</param>
	''' <param name="NPAClassMasterId">NPAClassMasterId of the iserted row</param>
    Public Shared Sub Insert(b_npaclassmaster As b_NPAClassMaster,transaction As DbTransaction,  connectionStringName As string, ByRef NPAClassMasterId As Integer)
			' An empty or Nothing connection string name falls back to
			' ConfigManager.ConnectionStringName; any other name is handed to DatabaseFactory as
			' it stands.
			Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand
		' This holder is reused for each parameter value and carries either the property value or
		' DBNull.Value, so missing values reach the database as SQL NULL.
		Dim BuildInsertSqlStringResult As Object
		Dim sql As New StringBuilder
		' The column list and the VALUES list must keep the same order and count; NPAClassMasterId
		' is left out because the database assigns it.
		sql.Append("insert into b_NPAClassMaster(")
		sql.Append("[NPAClassDescription], [isActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [NPAClassCode], [NPAClassCaption], [IsSysEntry]")
		sql.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, so with a SQL Server database
		' "NPAClassDescription" becomes @NPAClassDescription. The same call is repeated when the
		' parameters are added, so the names in the text and in the parameter collection match.
		sql.AppendFormat("{0}", db.BuildParameterName("NPAClassDescription"))
		sql.AppendFormat(", {0}", db.BuildParameterName("isActive"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sql.AppendFormat(", {0}", db.BuildParameterName("NPAClassCode"))
		sql.AppendFormat(", {0}", db.BuildParameterName("NPAClassCaption"))
		sql.AppendFormat(", {0}", db.BuildParameterName("IsSysEntry"))
		sql.Append(")")
		' scope_identity() returns the identity produced by this insert in the same batch, and
		' that is the value ExecuteScalar reads below.
		sql.Append(" select scope_identity()")
		sqlCommand = db.GetSqlStringCommand(sql.ToString())
		' String columns are sent as NULL only when the property is Nothing; an empty string is
		' stored as an empty string.
		If b_npaclassmaster.NPAClassDescription IsNot Nothing Then BuildInsertSqlStringResult = b_npaclassmaster.NPAClassDescription Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassDescription"), DbType.String, BuildInsertSqlStringResult)
		' A nullable field that HasValue is passed as its boxed value; otherwise NULL is sent.
		If b_npaclassmaster.isActive.HasValue Then BuildInsertSqlStringResult = b_npaclassmaster.isActive Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("isActive"), DbType.Boolean, BuildInsertSqlStringResult)
		If b_npaclassmaster.CreatedBy.HasValue Then BuildInsertSqlStringResult = b_npaclassmaster.CreatedBy Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, BuildInsertSqlStringResult)
		' A CreatedOn equal to DateTime.MinValue is treated like an absent value and stored as
		' NULL; LastModifiedOn below follows the same rule.
		If b_npaclassmaster.CreatedOn.HasValue AndAlso b_npaclassmaster.CreatedOn.Value <> DateTime.MinValue Then BuildInsertSqlStringResult = b_npaclassmaster.CreatedOn Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, BuildInsertSqlStringResult)
		If b_npaclassmaster.LastModifiedBy.HasValue Then BuildInsertSqlStringResult = b_npaclassmaster.LastModifiedBy Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, BuildInsertSqlStringResult)
		If b_npaclassmaster.LastModifiedOn.HasValue AndAlso b_npaclassmaster.LastModifiedOn.Value <> DateTime.MinValue Then BuildInsertSqlStringResult = b_npaclassmaster.LastModifiedOn Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, BuildInsertSqlStringResult)
		If b_npaclassmaster.NPAClassCode IsNot Nothing Then BuildInsertSqlStringResult = b_npaclassmaster.NPAClassCode Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassCode"), DbType.String, BuildInsertSqlStringResult)
		If b_npaclassmaster.NPAClassCaption IsNot Nothing Then BuildInsertSqlStringResult = b_npaclassmaster.NPAClassCaption Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("NPAClassCaption"), DbType.String, BuildInsertSqlStringResult)
		If b_npaclassmaster.IsSysEntry.HasValue Then BuildInsertSqlStringResult = b_npaclassmaster.IsSysEntry Else BuildInsertSqlStringResult = DBNull.Value
		db.AddInParameter(sqlCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, BuildInsertSqlStringResult)
		Try
			If transaction Is Nothing Then
				' ExecuteScalar returns the scope_identity value, a decimal, which CType narrows
				' to Integer for the ByRef output.
				NPAClassMasterId=CType(db.ExecuteScalar(sqlCommand),Integer)
			Else
				' With a transaction the command runs on the transaction's connection, so the
				' insert commits or rolls back together with the caller's other work.
				NPAClassMasterId=CType(db.ExecuteScalar(sqlCommand, transaction),Integer)
			End If
		Catch ex As Exception
			Throw ex

		Finally
			' Only a standalone call closes the connection. With a transaction the connection
			' belongs to the caller and must stay open for later commands and the commit.
			If transaction Is Nothing Then


				' The Connection check covers a command that never received a connection, and the
				' State check keeps an already closed connection from being closed again.
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                                                sqlCommand.Connection.Close()
				End If
			End If

		End Try
	
	End Sub

	#End Region

#Region "Public Update Methods"

	''' <summary>
	''' Updates a record in the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster) As Integer
		' Nothing as criteria routes to the primary-key WHERE clause, so the object's
		' NPAClassMasterId picks the single row to change.
		Return Update(b_npaclassmaster, Nothing, Nothing, String.Empty)
	End Function
		''' <summary>
	''' Updates a record in the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster,transaction As DbTransaction) As Integer
		' The transaction is passed through; the key still selects the row and the default
		' connection string is used.
		Return Update(b_npaclassmaster,Nothing, transaction, String.Empty)
	End Function

	''' <summary>
	''' Updates a record in the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>		
	''' <param name="connectionStringName">Name of the connection string</param>	
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster,  transaction As DbTransaction,connectionStringName As String) As Integer
		Return Update(b_npaclassmaster,Nothing, transaction, connectionStringName)
	End Function
	''' <summary>
	''' Updates records in the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="criteria">A valid criteria</param>
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster, criteria As String) As Integer
		' A criteria string replaces the key match, so the same filled columns are written to
		' every row the criteria matches.
		Return Update(b_npaclassmaster, criteria, Nothing, String.Empty)
	End Function
		''' <summary>
	''' Updates records in the b_NPAClassMaster table.
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="connectionStringName">Name of the connection string</param>
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster,  criteria As String,connectionStringName As String) As Integer
		Return Update(b_npaclassmaster, criteria, Nothing, connectionStringName)
	End Function

	''' <summary>
	''' Updates records in the b_NPAClassMaster table. 
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
	Public Shared Function Update(b_npaclassmaster As b_NPAClassMaster, criteria As String, transaction As DbTransaction) As Integer
		' Runs inside the caller's transaction, so the change is committed or rolled back with it.
		Return Update(b_npaclassmaster, criteria, transaction, String.Empty)
	End Function
	''' <summary>
	''' Updates records in the b_NPAClassMaster table. 
	''' </summary>
	''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
    ''' <param name="connectionStringName">Name of the connection string</param>
    Public Shared Function Update(b_npaclassmaster As B_npaclassmaster, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
	
		' Uses the same connection string fallback as Insert.
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		' Collects the SET list. Each property with a value adds "Column = parameter", with a
		' comma before every entry except the first; the first entry is detected by the builder
		' still being empty.
		Dim BuildUpdateSqlStringResult As New StringBuilder
		' A Nothing string or a nullable without a value leaves the column out entirely, so Update
		' changes only the fields the caller filled in and leaves the other columns as they are.
		If b_npaclassmaster.NPAClassDescription IsNot Nothing Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("NPAClassDescription = {0}", db.BuildParameterName("NPAClassDescription"))
		End If
		If b_npaclassmaster.isActive.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("isActive = {0}", db.BuildParameterName("isActive"))
		End If
		If b_npaclassmaster.CreatedBy.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		' Unlike Insert, HasValue alone decides inclusion here. A DateTime.MinValue date is still
		' included and is turned into NULL when its parameter is added.
		If b_npaclassmaster.CreatedOn.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		If b_npaclassmaster.LastModifiedBy.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		If b_npaclassmaster.LastModifiedOn.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If
		If b_npaclassmaster.NPAClassCode IsNot Nothing Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("NPAClassCode = {0}", db.BuildParameterName("NPAClassCode"))
		End If
		If b_npaclassmaster.NPAClassCaption IsNot Nothing Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("NPAClassCaption = {0}", db.BuildParameterName("NPAClassCaption"))
		End If
		If b_npaclassmaster.IsSysEntry.HasValue Then
                            If Not String.IsNullOrEmpty(BuildUpdateSqlStringResult.ToString()) Then
                                BuildUpdateSqlStringResult.Append(", ")
                            End If
                            BuildUpdateSqlStringResult.AppendFormat("IsSysEntry = {0}", db.BuildParameterName("IsSysEntry"))
		End If

		' With no filled fields there is nothing to set, so 0 is returned without contacting the
		' database.
		If BuildUpdateSqlStringResult.Length = 0 Then
			Return 0
		End If

		' Example: with only isActive and NPAClassCode set and no criteria, on SQL Server the text
		' becomes "update b_NPAClassMaster set isActive = @isActive, NPAClassCode = @NPAClassCode
		' where  NPAClassMasterId = @NPAClassMasterId".
		If String.IsNullOrEmpty(criteria) Then
                            BuildUpdateSqlStringResult.AppendFormat("  where  NPAClassMasterId = {0}", db.BuildParameterName("NPAClassMasterId"))
		Else
                            ' The criteria text is placed into the statement as it stands, so it
                            ' must be valid SQL for this table and cannot rely on any parameters
                            ' of its own.
                            BuildUpdateSqlStringResult.AppendFormat(" where {0}", criteria)
		End If
                ' The "update ... set" prefix is inserted at position 0 only now, because the
                ' emptiness checks above rely on the builder holding nothing but the SET list.
                BuildUpdateSqlStringResult.Insert(0, "update b_NPAClassMaster set ")
		dbCommand = db.GetSqlStringCommand(BuildUpdateSqlStringResult.ToString())
		' Parameters are added under exactly the same conditions as the SET entries above, so each
		' placeholder in the text has exactly one matching parameter.
		If b_npaclassmaster.NPAClassDescription IsNot Nothing Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassDescription"), DbType.String, b_npaclassmaster.NPAClassDescription)
		End If
		If b_npaclassmaster.isActive.HasValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("isActive"), DbType.Boolean, b_npaclassmaster.isActive)
		End If
		If b_npaclassmaster.CreatedBy.HasValue Then
                            ' Integer.MinValue serves as a "clear this column" marker: the field
                            ' is included in SET and sent as NULL. LastModifiedBy below works the
                            ' same way.
                            If b_npaclassmaster.CreatedBy.Value = Integer.MinValue Then
                                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                            Else
                                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_npaclassmaster.CreatedBy)
                            End If
		End If
		If b_npaclassmaster.CreatedOn.HasValue Then
                            ' DateTime.MinValue is the matching marker for dates and writes NULL
                            ' to CreatedOn; LastModifiedOn below follows it.
                            If b_npaclassmaster.CreatedOn.Value = DateTime.MinValue Then
                                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                            Else
                                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_npaclassmaster.CreatedOn)
                            End If
		End If
		If b_npaclassmaster.LastModifiedBy.HasValue Then
                            If b_npaclassmaster.LastModifiedBy.Value = Integer.MinValue Then
                                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                            Else
                                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_npaclassmaster.LastModifiedBy)
                            End If
		End If
		If b_npaclassmaster.LastModifiedOn.HasValue Then
                            If b_npaclassmaster.LastModifiedOn.Value = DateTime.MinValue Then
                                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                            Else
                                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_npaclassmaster.LastModifiedOn)
                            End If
		End If
		If b_npaclassmaster.NPAClassCode IsNot Nothing Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassCode"), DbType.String, b_npaclassmaster.NPAClassCode)
		End If
		If b_npaclassmaster.NPAClassCaption IsNot Nothing Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassCaption"), DbType.String, b_npaclassmaster.NPAClassCaption)
		End If
		If b_npaclassmaster.IsSysEntry.HasValue Then
                            db.AddInParameter(dbCommand, db.BuildParameterName("IsSysEntry"), DbType.Boolean, b_npaclassmaster.IsSysEntry)
		End If
		' The key parameter is added only when the key WHERE clause was built; a criteria string
		' has no placeholder for it.
		If String.IsNullOrEmpty(criteria) Then			
                            db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassMasterId"),DbType.Int32, b_npaclassmaster.NPAClassMasterId)
		End If
		Try
                            If transaction Is Nothing Then
                                ' ExecuteNonQuery returns the number of rows affected, which
                                ' becomes Update's result; 0 means no row matched the key or the
                                ' criteria.
                                Return db.ExecuteNonQuery(dbCommand)
                            Else
                                Return db.ExecuteNonQuery(dbCommand, transaction)
                            End If
		Catch ex As Exception
			Throw ex

        Finally
			' As in Insert, only a standalone call closes the connection; a caller's transaction
			' keeps its connection open.
			If transaction Is Nothing Then


				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                                dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Public Delete Methods"

	''' <summary>
	''' Deletes a record from the b_NPAClassMaster table by its primary key.
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	Public Shared Function Delete(b_npaclassmaster As B_npaclassmaster) As Integer
		' Goes down the key path, so the object must not be Nothing and its NPAClassMasterId must
		' identify the row.
		Return Delete(b_npaclassmaster,Nothing,Nothing,String.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the b_NPAClassMaster table by its primary key.
	''' </summary>
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
	Public Shared Function Delete(b_npaclassmaster As B_npaclassmaster,  transaction As DbTransaction) As Integer
		' Deletes by key inside the caller's transaction.
		Return Delete(b_npaclassmaster, Nothing, transaction, string.Empty)
	End Function

	''' <summary>
	''' Deletes a record from the b_NPAClassMaster table by its primary key.
	''' </summary> 
	''' <param name="b_npaclassmaster">b_NPAClassMaster object</param>
	''' <param name="transaction">A valid DbTransaction object</param>		
	''' <param name="connectionStringName">Name of the connection string</param>	
	Public Shared Function Delete(b_npaclassmaster As B_npaclassmaster, transaction As DbTransaction, connectionStringName As string) As Integer
		Return Delete(b_npaclassmaster, Nothing, transaction, connectionStringName)
	End Function

	''' <summary>
	''' Deletes records from the b_NPAClassMaster table.
	''' </summary>
	''' <param name="criteria">A valid criteria</param>    
	Public Shared Function Delete(criteria As String) As Integer
                ' Passes Nothing as the entity, so criteria must not be empty. An empty criteria
                ' would send the full method down the key path, which reads the key from that
                ' Nothing entity.
                Return Delete(Nothing, criteria, Nothing, String.Empty)
	End Function

		''' <summary>
	''' Deletes records from the b_NPAClassMaster table.
	''' </summary>
	''' <param name="criteria">A valid criteria</param>    
	''' <param name="connectionStringName">Name of the connection string</param>	
	Public Shared Function Delete(criteria As String, connectionStringName As string) As Integer
                Return Delete(Nothing, criteria, Nothing, connectionStringName)
	End Function


	''' <summary>
	''' Deletes records from the b_NPAClassMaster table.
	''' </summary>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
                ' Combines a criteria delete with the caller's transaction, so the deleted rows
                ' return if the transaction rolls back.
                Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function

	''' <summary>
	''' Deletes records from the b_NPAClassMaster table.
	''' </summary>
        ''' <param name="b_npaclassmaster">Original b_NPAClassMaster object</param>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="transaction">A valid DbTransaction object</param>	
    ''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function Delete(b_npaclassmaster As B_npaclassmaster, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim dbCommand As DbCommand
		Dim sql As New StringBuilder
                sql.AppendFormat("delete from b_NPAClassMaster")
		' Empty criteria deletes by key. Example: for NPAClassMasterId 7 on SQL Server, it runs
		' "delete from b_NPAClassMaster where NPAClassMasterId =  @NPAClassMasterId" with the
		' parameter set to 7.
		If String.IsNullOrEmpty(criteria) Then
                            sql.AppendFormat(" where NPAClassMasterId =  {0}", db.BuildParameterName("NPAClassMasterId"))
                Else
                            ' With criteria, the text is used as it stands and can remove any
                            ' number of rows, including every row the condition matches.
                            sql.AppendFormat(" where {0}", criteria)
                End If
		dbCommand = db.GetSqlStringCommand(sql.ToString())
		 
                If String.IsNullOrEmpty(criteria) Then
                            ' The entity is read only on this path, which is why the criteria-only
                            ' overloads can pass Nothing for it.
                            db.AddInParameter(dbCommand, db.BuildParameterName("NPAClassMasterId"), DbType.Int32, b_npaclassmaster.NPAClassMasterId)
           
                End If
		Try
                            
                        If transaction Is Nothing Then
                                    ' Returns the count of deleted rows; 0 means nothing matched.
                                    Return db.ExecuteNonQuery(dbCommand)
                        Else
                                    Return db.ExecuteNonQuery(dbCommand, transaction)
		End If
                            
		Catch ex As Exception
			Throw ex

                Finally
			' The connection is closed only when no caller-owned transaction is in use.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                                dbCommand.Connection.Close()
				End If
                        End If
		End Try
	End Function

#End Region
	
#Region "Retrieve Methods"


	
	''' <summary>
	''' Retrieves records from the b_NPAClassMaster table. 
	''' </summary>
	''' <param name="criteria">A valid criteria</param>
	''' <param name="connectionStringName">Name of the connection string</param>
	Public Shared Function Retrieve(criteria As String,connectionStringName As String) As List(Of B_npaclassmaster)
		
                ' select * is read by BuildList through column names, so the table must keep every
                ' column that BuildList asks for.
                Dim sql As String = "select * from b_NPAClassMaster"

                ' Empty criteria returns the whole table; otherwise the criteria follows " where "
                ' unchanged.
                If Not String.IsNullOrEmpty(criteria) Then
                                sql &= " where " & criteria
                End If
                Dim db As Database

                If String.IsNullOrEmpty(connectionStringName) Then
                                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                                db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If
                Dim dr As DbDataReader = Nothing
                Try
                                ' ExecuteReader with CommandType.Text runs the SQL string
                                ' directly. The cast gives BuildList the DbDataReader type it
                                ' takes.
                                dr = CType( db.ExecuteReader(CommandType.Text, sql),DbDataReader)
                                ' BuildList reads every row before it returns, so the reader can
                                ' be closed in Finally without losing any data.
                                Return BuildList(dr)

                Catch ex As Exception
                                Throw ex

                Finally
                                'release resources associated
                                If Not (dr Is Nothing) AndAlso Not (dr.IsClosed) Then
                                                dr.Close()
                                End If
                End Try
	End Function

	''' <summary>
	''' Retrieves all the records from the b_NPAClassMaster table. 
	''' </summary>
	Public Shared Function Retrieve() As List(Of B_npaclassmaster)
		' Two empty strings mean no filter and the default connection string.
		Return Retrieve(String.Empty, String.Empty)
	End Function

	''' <summary>
	''' Filters with the given criteria on the default connection string.
	''' </summary>
	Public Shared Function Retrieve(criteria as String) As List(Of B_npaclassmaster)
		Return Retrieve(criteria,String.Empty)
	End Function
	''' <summary>
	''' Retrieves a single record from the b_NPAClassMaster table.
	''' </summary>
	''' <param name="npaclassmasterid">NPAClassMasterId</param>
	''' <param name="connectionStringName">Name of the connection string</param>
        Public Shared Function RetrieveByKey(npaclassmasterid As Integer,connectionStringName As string) As B_npaclassmaster


        ' The key is formatted into the criteria text, so key 12 gives "NPAClassMasterId = 12",
        ' and the lookup reuses Retrieve.
        Dim npaclassmasteridlst As List(Of b_npaclassmaster) = Retrieve(String.Format("NPAClassMasterId = {0}", npaclassmasterid), connectionStringName)
        				' No matching row yields Nothing rather than an exception, so callers must
        				' check the result.
        				If npaclassmasteridlst.Count = 0 Then
        Return Nothing
        End If
		

		' The key is expected to match at most one row; if several come back, the first in reader
		' order is returned.
		Return npaclassmasteridlst(0)

	End Function

	''' <summary>
	''' Retrieves a single record from the b_NPAClassMaster table.
	''' </summary>
	''' <param name="npaclassmasterid">NPAClassMasterId</param>
	Public Shared Function RetrieveByKey(npaclassmasterid As Integer) As B_npaclassmaster
		' Looks up by key on the default connection string.
		Return RetrieveByKey(npaclassmasterid,string.Empty)
		
	End Function

	''' <summary>
	''' Maps each reader row to a new object. A DBNull column leaves that property at its default,
	''' which is Nothing for the string and nullable fields.
	''' </summary>
	Private Shared Function BuildList(dataReader As DbDataReader) As List(Of B_npaclassmaster)
		Dim b_npaclassmasterList As New List(Of B_npaclassmaster)
		Dim b_npaclassmaster  As B_npaclassmaster

		' Read advances one row at a time until the result ends; an empty result gives an empty
		' list, not Nothing.
		While dataReader.Read()
			b_npaclassmaster = New B_npaclassmaster()
                                	if Not (IsDBNull(dataReader("NPAClassMasterId"))) then 
		b_npaclassmaster.NPAClassMasterId = CType(dataReader("NPAClassMasterId"),Integer?)
	End if
	
    					' Columns are looked up by name, so a column missing from the result
    					' throws instead of being skipped.
    					If Not IsDBNull(dataReader("NPAClassDescription")) Then b_npaclassmaster.NPAClassDescription = CType(dataReader("NPAClassDescription"), String)
    					If Not IsDBNull(dataReader("isActive")) Then b_npaclassmaster.isActive = CType(dataReader("isActive"), Boolean?)
    					If Not IsDBNull(dataReader("CreatedBy")) Then b_npaclassmaster.CreatedBy = CType(dataReader("CreatedBy"), Integer?)
    					If Not IsDBNull(dataReader("CreatedOn")) Then b_npaclassmaster.CreatedOn = CType(dataReader("CreatedOn"), DateTime?)
    					If Not IsDBNull(dataReader("LastModifiedBy")) Then b_npaclassmaster.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer?)
    					If Not IsDBNull(dataReader("LastModifiedOn")) Then b_npaclassmaster.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime?)
    					If Not IsDBNull(dataReader("NPAClassCode")) Then b_npaclassmaster.NPAClassCode = CType(dataReader("NPAClassCode"), String)
    					If Not IsDBNull(dataReader("NPAClassCaption")) Then b_npaclassmaster.NPAClassCaption = CType(dataReader("NPAClassCaption"), String)
    					If Not IsDBNull(dataReader("IsSysEntry")) Then b_npaclassmaster.IsSysEntry = CType(dataReader("IsSysEntry"), Boolean?)

			' A fresh object is created per row and added here, so list entries never share state.
			b_npaclassmasterList.Add(b_npaclassmaster)
		End While

		Return b_npaclassmasterList

	End Function
	''' <summary>
	''' Converts the rows of a DataTable into a strongly typed list of b_NPAClassMaster objects.
	''' </summary>
	''' <param name="dt">A valid DataTable</param>
	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of B_npaclassmaster)
		' An empty table gives Nothing rather than an empty list, unlike BuildList, so callers
		' must check for Nothing.
		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim b_npaclassmasterList As New List(Of B_npaclassmaster)
		Dim b_npaclassmaster As New B_npaclassmaster()
		' The property list is read once from a sample instance and reused for every row.
		Dim properties() As PropertyInfo = b_npaclassmaster.[GetType]().GetProperties()
		For i As Integer = 0 To dt.Rows.Count - 1
			Dim dr As DataRow = dt.Rows(i)
			b_npaclassmaster = New B_npaclassmaster()
			For Each info As PropertyInfo In properties
				' Each public property of the type needs a column of the same name in dt, because
				' dr(info.Name) throws for an unknown column.
				If dr(info.Name) Is DBNull.Value Then
					info.SetValue(b_npaclassmaster, Nothing, Nothing)
				Else
					' SetValue assigns the raw cell value without converting it, so each column's
					' type must be assignable to its property's type.
					info.SetValue(b_npaclassmaster, dr(info.Name), Nothing)
				End If
			Next
			b_npaclassmasterList.Add(b_npaclassmaster)
		Next
		b_npaclassmaster = Nothing
		properties = Nothing

		Return b_npaclassmasterList
	End Function

	''' <summary>
	''' Converts a list of b_NPAClassMaster objects into a DataTable.
	''' </summary>
	''' <param name="b_npaclassmasterList">A list of b_NPAClassMaster objects</param>
	Public Shared Function ToDataTable(b_npaclassmasterList As List(Of B_npaclassmaster)) As DataTable
		
		' An empty list returns Nothing. The first element supplies the property list, so every
		' item is treated as having that element's type.
		If b_npaclassmasterList.Count = 0 Then
			Return Nothing
		End If

		Dim properties() As PropertyInfo = b_npaclassmasterList(0).[GetType]().GetProperties()
		Dim dt As New DataTable()
			Dim info As PropertyInfo
		For Each info In properties
			' A Nullable property type cannot serve as a DataColumn type, so the underlying type
			' is taken from the generic type's name.
			If (info.PropertyType.IsGenericType) Then
				' Example: for Integer? the type name is "System.Nullable`1[System.Int32]". The
				' substring from "[" is "[System.Int32]", and removing the brackets leaves
				' "System.Int32". Type.GetType then resolves that name with throwOnError False and
				' ignoreCase True.
				dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

			Else
				' Non-generic types such as String are used as the column type directly.
				dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
			End If
		
		Next
        
		Dim i As Integer = 0
		Dim dr As DataRow
		Dim b_npaclassmaster As B_npaclassmaster
		' Rows are added to the table in list order.
		While i < b_npaclassmasterList.Count
			b_npaclassmaster = b_npaclassmasterList(i)
			dr = dt.NewRow()
                                        
			For Each info In properties
				' A property that is Nothing becomes DBNull.Value, because DataRow cells mark
				' missing values with DBNull.
				If info.GetValue(b_npaclassmaster, Nothing) is Nothing then 
					dr(info.Name) = DBNull.Value
				Else
					' For a Nullable that has a value, GetValue returns the boxed underlying
					' value, which matches the column type chosen above.
					dr(info.Name) = info.GetValue(b_npaclassmaster, Nothing)
				End If
			Next
			dt.Rows.Add(dr)
			i += 1
		End While
		dr=Nothing
		properties = Nothing
                
		' Columns follow the order of the properties from GetProperties, and rows follow the order
		' of the list.
		Return dt
	End Function

#End Region
End Class
End namespace
