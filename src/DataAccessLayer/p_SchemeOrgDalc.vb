#Region "Namespace Reference"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

''' <summary>
''' Maps p_SchemeOrg objects to rows of the p_SchemeOrg table through shared insert, update, delete
''' and select routines built on the Enterprise Library Database abstraction. Each group of
''' overloads funnels into one worker method. The worker picks a Database from the given connection
''' string name, or from ConfigManager's default name when that is empty. It then builds SQL text
''' with named parameters and runs it either on its own connection or inside a caller's
''' DbTransaction. The class keeps no state between calls, since every worker creates its own
''' Database and command. Reads pass through BuildList, and two reflection helpers convert between
''' lists of p_SchemeOrg and DataTables whose columns are named after the object's properties.
''' </summary>
Public Class p_SchemeOrgDalc

#Region "Insert Function"

    ' Insert Function
	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg) 
		' This overload does not want the generated key, so a throwaway local receives it; the
		' other overloads without a ByRef SchemeOrgId do the same.
		Dim SchemeOrgId As Integer = 0
		Insert(p_schemeorg, Nothing, String.Empty, SchemeOrgId)	 
	End Sub	

	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg,connectionStringName As String) 
		Dim SchemeOrgId As Integer = 0
		Insert(p_schemeorg, Nothing, connectionStringName, SchemeOrgId)	 
	End Sub	

	''' <summary>
	''' The caller's SchemeOrgId variable is overwritten with the identity value that the insert
	''' returns.
	''' </summary>
	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, ByRef SchemeOrgId As Integer)
		Insert(p_schemeorg, Nothing, String.Empty, SchemeOrgId)	 
	End Sub	

	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, connectionStringName As String , ByRef SchemeOrgId As Integer)
		Insert(p_schemeorg, Nothing, connectionStringName, SchemeOrgId)	 
	End Sub	

	''' <summary>
	''' With a transaction the command runs on the transaction's connection, and the worker's
	''' Finally block leaves that connection open, so commit or rollback stays with the caller.
	''' </summary>
	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, transaction As DbTransaction, ByRef SchemeOrgId As Integer) 
		Insert(p_schemeorg, transaction, String.Empty, SchemeOrgId)	 
	End Sub	
	 
	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, transaction As DbTransaction,connectionStringName As String) 
		Dim SchemeOrgId As Integer = 0
		Insert(p_schemeorg, transaction, connectionStringName, SchemeOrgId)	 
	End Sub	

	Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, transaction As DbTransaction) 
		Dim SchemeOrgId As Integer = 0
		Insert(p_schemeorg, transaction, String.Empty, SchemeOrgId)	 
	End Sub	

    ''' <summary>
    ''' Inserts all mapped columns except SchemeOrgId, which the database generates, and writes the
    ''' new key only into the ByRef SchemeOrgId argument; p_schemeorg itself is not modified.
    ''' Properties that are Nothing become NULL. DateTime properties equal to DateTime.MinValue are
    ''' also stored as NULL, whereas an int property holding Int32.MinValue is inserted as that
    ''' number, unlike in Update.
    ''' </summary>
    Public Shared Sub Insert(p_schemeorg As p_SchemeOrg, transaction As DbTransaction, connectionStringName As [String], ByRef SchemeOrgId As Integer) 
        Dim db As Database
        ' An empty or Nothing name falls back to the default name held by ConfigManager; Update,
        ' Delete and Retrieve repeat the same rule.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
		Dim sqlCommand As DbCommand
        Dim sqlQuery As New StringBuilder()

		sqlQuery.Append("insert into p_SchemeOrg(")
		' The column list and the placeholders appended below must stay in the same order, because
		' values are matched to columns by position.
		sqlQuery.Append("[SchemeId], [OrgElementId], [ApplicableDate], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlQuery.Append(") values( ")
		' BuildParameterName adds the provider's parameter prefix, e.g. @SchemeId for SQL Server.
		' The same call is used again when the parameters are added, so the placeholder and
		' parameter names always agree.
		sqlQuery.AppendFormat("{0}", db.BuildParameterName("SchemeId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Status"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
		sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
		sqlQuery.Append(")")
		' Running select scope_identity() in the same batch makes ExecuteScalar return the
		' identity created by this insert's scope, not one created by a trigger or another
		' session.
		sqlQuery.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		Dim sqlParamValue As Object ' used for checking null values 
        '  int? p_schemeorg.SchemeId 
        If p_schemeorg.SchemeId IsNot Nothing Then 
            sqlParamValue = p_schemeorg.SchemeId
        Else
            sqlParamValue = DBNull.Value
        End If
        ' Every parameter is added whatever its value, so the nine placeholders in the values list
        ' always receive a value.
        db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, sqlParamValue)
        '  int? p_schemeorg.OrgElementId 
        If p_schemeorg.OrgElementId IsNot Nothing Then 
            sqlParamValue = p_schemeorg.OrgElementId
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, sqlParamValue)
        '  DateTime? p_schemeorg.ApplicableDate 
        If p_schemeorg.ApplicableDate IsNot Nothing AndAlso p_schemeorg.ApplicableDate.Value <> DateTime.MinValue Then 
            sqlParamValue = p_schemeorg.ApplicableDate
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, sqlParamValue)
        '  String p_schemeorg.Remarks 
        If p_schemeorg.Remarks IsNot Nothing Then 
            sqlParamValue = p_schemeorg.Remarks
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, sqlParamValue)
        '  int? p_schemeorg.Status 
        If p_schemeorg.Status IsNot Nothing Then 
            sqlParamValue = p_schemeorg.Status
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, sqlParamValue)
        '  int? p_schemeorg.CreatedBy 
        If p_schemeorg.CreatedBy IsNot Nothing Then 
            sqlParamValue = p_schemeorg.CreatedBy
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, sqlParamValue)
        '  DateTime? p_schemeorg.CreatedOn 
        If p_schemeorg.CreatedOn IsNot Nothing AndAlso p_schemeorg.CreatedOn.Value <> DateTime.MinValue Then 
            sqlParamValue = p_schemeorg.CreatedOn
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, sqlParamValue)
        '  int? p_schemeorg.LastModifiedBy 
        If p_schemeorg.LastModifiedBy IsNot Nothing Then 
            sqlParamValue = p_schemeorg.LastModifiedBy
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, sqlParamValue)
        '  DateTime? p_schemeorg.LastModifiedOn 
        If p_schemeorg.LastModifiedOn IsNot Nothing AndAlso p_schemeorg.LastModifiedOn.Value <> DateTime.MinValue Then 
            sqlParamValue = p_schemeorg.LastModifiedOn
        Else
            sqlParamValue = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, sqlParamValue)
        Try
            ' this is required for getting the newly created identity key and setting into the business object
            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value, so CInt converts it to Integer;
                ' e.g. a returned Decimal 42 becomes 42.
                SchemeOrgId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                SchemeOrgId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was supplied, because a
            ' transaction's connection belongs to the caller and closing it would break the
            ' caller's transaction.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try	 
    End Sub	 

#End Region

#Region "Update Function"

    ' Update Function

	Public Shared Function Update(p_schemeorg As p_SchemeOrg) As Integer
		Dim affectedRows As Integer = 0		
		' Passing Nothing as criteria makes the worker match the row by p_schemeorg.SchemeOrgId.
		affectedRows = Update(p_schemeorg, Nothing, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Update(p_schemeorg As p_SchemeOrg, transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Update(p_schemeorg, Nothing, transaction, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Update(p_schemeorg As p_SchemeOrg, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Update(p_schemeorg, Nothing, transaction, connectionStringName)
		Return affectedRows
	End Function
	
	''' <summary>
	''' With criteria, the SET list is applied to every row the raw WHERE text matches, and the
	''' object's SchemeOrgId is ignored.
	''' </summary>
	Public Shared Function Update(p_schemeorg As p_SchemeOrg, criteria As String) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Update(p_schemeorg, criteria, Nothing, String.Empty)	 
		Return affectedRows
	End Function

	Public Shared Function Update(p_schemeorg As p_SchemeOrg, criteria As String, connectionStringName As String) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Update(p_schemeorg, criteria, Nothing, connectionStringName)	 
		Return affectedRows
	End Function	

	Public Shared Function Update(p_schemeorg As p_SchemeOrg, criteria As String, transaction As DbTransaction) As Integer	 
		Dim affectedRows As Integer = 0
		affectedRows = Update(p_schemeorg, criteria, transaction, String.Empty)
		Return affectedRows
	End Function
 
	''' <summary>
	''' Builds a partial update in which only properties that are not Nothing are written, so a
	''' property left as Nothing keeps its stored value. A property set to Int32.MinValue or
	''' DateTime.MinValue is written as NULL. Returns the row count from ExecuteNonQuery, or returns
	''' 0 without touching the database when no property is set.
	''' </summary>
	Public Shared Function Update(p_schemeorg As p_SchemeOrg, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
		Dim sqlCommand As DbCommand
        Dim sqlQuery As New StringBuilder()

		
		' A comma is added only when the builder already holds an assignment, which gives no
		' leading or trailing comma; e.g. with only Remarks and Status set, the text becomes
		' "Remarks = @Remarks, Status = @Status".
		If p_schemeorg.SchemeId IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("SchemeId = {0}", db.BuildParameterName("SchemeId"))
		End If	

		If p_schemeorg.OrgElementId IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If	

		If p_schemeorg.ApplicableDate IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
		End If	

		If p_schemeorg.Remarks IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If	

		If p_schemeorg.Status IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
		End If	

		If p_schemeorg.CreatedBy IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If	

		If p_schemeorg.CreatedOn IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If	

		If p_schemeorg.LastModifiedBy IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If	

		If p_schemeorg.LastModifiedOn IsNot Nothing Then 
			If Not [String].IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If

                sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If	
		
		' With nothing to set, the method returns before any database work, so a result of 0 can
		' mean either no assignments or no matching row.
		If sqlQuery.Length = 0 Then
			Return 0
		End If

		' Without criteria the row is matched by its key parameter. With criteria, the text is
		' placed after WHERE as given and no key parameter is added, so the text must not refer to
		' @SchemeOrgId.
		If [String].IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat("  where  SchemeOrgId = {0}", db.BuildParameterName("SchemeOrgId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
			
		' The UPDATE prefix is inserted only now so that the emptiness checks above saw the SET
		' list alone; a full example is "update p_SchemeOrg set Remarks = @Remarks, Status =
		' @Status  where  SchemeOrgId = @SchemeOrgId".
		sqlQuery.Insert(0, "update p_SchemeOrg set ")
			
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
		
		' Parameters are added under exactly the same Nothing tests that built the SET list, so
		' every placeholder gets a value and no extra parameter is sent. Int32.MinValue marks a
		' column to clear; e.g. SchemeId = Int32.MinValue writes SchemeId = NULL.
		If p_schemeorg.SchemeId IsNot Nothing Then 
			If p_schemeorg.SchemeId.Value = Int32.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeId"), DbType.Int32, p_schemeorg.SchemeId)
			End If			
		End If
		
		If p_schemeorg.OrgElementId IsNot Nothing Then 
			If p_schemeorg.OrgElementId.Value = Int32.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, p_schemeorg.OrgElementId)
			End If			
		End If
		
		' DateTime columns use DateTime.MinValue as the same marker for clearing a value to NULL.
		If p_schemeorg.ApplicableDate IsNot Nothing Then 
			If p_schemeorg.ApplicableDate.Value = DateTime.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_schemeorg.ApplicableDate)
			End If			
		End If
		
		' Remarks has no marker value: an empty string is written as an empty string, and only
		' Nothing leaves the column untouched.
		If p_schemeorg.Remarks IsNot Nothing Then 
			            db.AddInParameter(sqlCommand, db.BuildParameterName("Remarks"), DbType.String, p_schemeorg.Remarks)
		End If
		
		If p_schemeorg.Status IsNot Nothing Then 
			If p_schemeorg.Status.Value = Int32.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("Status"), DbType.Int32, p_schemeorg.Status)
			End If			
		End If
		
		If p_schemeorg.CreatedBy IsNot Nothing Then 
			If p_schemeorg.CreatedBy.Value = Int32.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_schemeorg.CreatedBy)
			End If			
		End If
		
		If p_schemeorg.CreatedOn IsNot Nothing Then 
			If p_schemeorg.CreatedOn.Value = DateTime.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_schemeorg.CreatedOn)
			End If			
		End If
		
		If p_schemeorg.LastModifiedBy IsNot Nothing Then 
			If p_schemeorg.LastModifiedBy.Value = Int32.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_schemeorg.LastModifiedBy)
			End If			
		End If
		
		If p_schemeorg.LastModifiedOn IsNot Nothing Then 
			If p_schemeorg.LastModifiedOn.Value = DateTime.MinValue Then 
                        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
			Else
			            db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_schemeorg.LastModifiedOn)
			End If			
		End If
		
			
		' The key parameter is added under the same condition that put the key placeholder into
		' the WHERE clause.
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeOrgId"), DbType.Int32, p_schemeorg.SchemeOrgId)
		End If
        Dim affectedRows As Integer
		Try
		    If transaction Is Nothing Then
				affectedRows = db.ExecuteNonQuery(sqlCommand)
			Else
				affectedRows = db.ExecuteNonQuery(sqlCommand, transaction)
			End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction was supplied, the same rule
            ' as in Insert.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
		Return affectedRows		
    End Function	 

#End Region

#Region "Delete Function"

    ' Delete Function
	Public Shared Function Delete(p_schemeorg As p_SchemeOrg) As Integer
		Dim affectedRows As Integer = 0		
		' Nothing for criteria selects delete-by-key, which reads SchemeOrgId from the object
		' passed in.
		affectedRows = Delete(p_schemeorg, Nothing, Nothing, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Delete(p_schemeorg As p_SchemeOrg, transaction As DbTransaction) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Delete(p_schemeorg, Nothing, transaction, String.Empty)
		Return affectedRows
	End Function

	Public Shared Function Delete(p_schemeorg As p_SchemeOrg, transaction As DbTransaction, connectionStringName As String) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Delete(p_schemeorg, Nothing, transaction, connectionStringName)
		Return affectedRows
	End Function
	
	Public Shared Function Delete(criteria As String) As Integer
		Dim affectedRows As Integer = 0
		' Criteria overloads pass Nothing for the object, because only the key path reads it.
		affectedRows = Delete(Nothing, criteria, Nothing, String.Empty)	 
		Return affectedRows
	End Function

	Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
		Dim affectedRows As Integer = 0
		affectedRows = Delete(Nothing, criteria, Nothing, connectionStringName)	 
		Return affectedRows
	End Function	

	Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer	 
		Dim affectedRows As Integer = 0
		affectedRows = Delete(Nothing, criteria, transaction, String.Empty)
		Return affectedRows
	End Function
 
	''' <summary>
	''' Deletes the single row whose key is p_schemeorg.SchemeOrgId when criteria is empty;
	''' otherwise it deletes every row matching the criteria text. Returns the number of rows
	''' removed.
	''' </summary>
	Public Shared Function Delete(p_schemeorg As p_SchemeOrg, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
		Dim sqlCommand As DbCommand
        Dim sqlQuery As New StringBuilder()

		sqlQuery.AppendFormat("delete from p_SchemeOrg")
		
		' The key path produces "delete from p_SchemeOrg where SchemeOrgId =  @SchemeOrgId" for
		' SQL Server; with criteria "Status = 0" the text becomes "delete from p_SchemeOrg where
		' Status = 0".
		If [String].IsNullOrEmpty(criteria) Then
			sqlQuery.AppendFormat(" where SchemeOrgId =  {0}", db.BuildParameterName("SchemeOrgId"))
		Else
			sqlQuery.AppendFormat(" where {0}", criteria)
		End If
		
        sqlCommand = db.GetSqlStringCommand(sqlQuery.ToString())
	
		' This test must match the one that chose the WHERE form, so the key parameter exists only
		' when its placeholder does.
		If [String].IsNullOrEmpty(criteria) Then
			db.AddInParameter(sqlCommand, db.BuildParameterName("SchemeOrgId"), DbType.Int32, p_schemeorg.SchemeOrgId)
		End If
		
        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(sqlCommand)
            Else
                affectedRows = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection stays open; only a connection opened for this
            ' call is closed.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
		Return affectedRows		
    End Function	 

#End Region

#Region "Retrieve Function"

    ' Select Functions

	'Select ALL Function by dynamic where clause
	Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_SchemeOrg)
		' Criteria is appended as raw SQL after WHERE; an empty criteria returns every row of the
		' table.
		Dim sqlQuery As String = "select * from p_SchemeOrg"
		Dim db As Database
        
		If Not [String].IsNullOrEmpty(criteria) Then
            sqlQuery += " where " & criteria
        End If
		
		If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
		
        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the whole result before Return completes, and the Finally block
            ' closes the reader even when BuildList throws.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                dataReader.Close()
            End If
        End Try
    End Function
	
	'Select ALL Function
	Public Shared Function Retrieve() As List(Of p_SchemeOrg)
		' Empty strings mean no filter and the default connection string name.
		Return Retrieve(String.Empty, String.Empty)		
    End Function

	Public Shared Function Retrieve(criteria As String) As List(Of p_SchemeOrg)
		Return Retrieve(criteria, String.Empty)		
    End Function
	
	Public Shared Function RetrieveByKey(schemeorgid As Int32, connectionStringName As String) As p_SchemeOrg
        ' The Int32 key is formatted into the criteria, e.g. 7 gives "SchemeOrgId = 7". The first
        ' row is returned, or Nothing when no row matches.
        Dim schemeOrgList As List(Of p_SchemeOrg) = Retrieve(String.Format("SchemeOrgId = {0}", schemeorgid), connectionStringName)
		If schemeOrgList.Count = 0 Then
			Return Nothing
		End If
		Return schemeOrgList(0)
	End Function

	' Select by Primary key Function
	Public Shared Function RetrieveByKey(schemeorgid As Int32) As p_SchemeOrg
		Return RetrieveByKey(schemeorgid, String.Empty)
	End Function

    ' Build List Function
    Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_SchemeOrg)
        ' Returns an empty list, never Nothing, when the reader yields no rows.
        Dim p_schemeorgList As New List(Of p_SchemeOrg)

        While dataReader.Read()
            Dim schemeOrg As New p_SchemeOrg()
			
            ' Columns are read by name, so the query must return each column listed here.
            ' DirectCast needs the exact CLR type, e.g. SchemeId must arrive as Int32 and
            ' ApplicableDate as DateTime. A NULL column leaves the property unset on the new
            ' object.
            If Not IsDBNull(dataReader("SchemeOrgId")) Then
                schemeOrg.SchemeOrgId = DirectCast(dataReader("SchemeOrgId"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("SchemeId")) Then
                schemeOrg.SchemeId = DirectCast(dataReader("SchemeId"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("OrgElementId")) Then
                schemeOrg.OrgElementId = DirectCast(dataReader("OrgElementId"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("ApplicableDate")) Then
                schemeOrg.ApplicableDate = DirectCast(dataReader("ApplicableDate"), DateTime)
            End If						
			
            If Not IsDBNull(dataReader("Remarks")) Then
                schemeOrg.Remarks = DirectCast(dataReader("Remarks"), String)
            End If						
			
            If Not IsDBNull(dataReader("Status")) Then
                schemeOrg.Status = DirectCast(dataReader("Status"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("CreatedBy")) Then
                schemeOrg.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("CreatedOn")) Then
                schemeOrg.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            End If						
			
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                schemeOrg.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Int32)
            End If						
			
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                schemeOrg.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            End If						
			      
            p_schemeorgList.Add(schemeOrg)
        End While

        Return p_schemeorgList
    End Function

	Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_SchemeOrg)
        ' Unlike BuildList, an empty table yields Nothing rather than an empty list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim p_schemeorgList As New List(Of p_SchemeOrg)()
        Dim schemeOrg As New p_SchemeOrg()
        ' Property metadata is read once and reused for every row. Every property name must exist
        ' as a column in dt, because cells are looked up by name, and each non-null cell must be
        ' assignable to the matching property's type.
        Dim propertyInfo As PropertyInfo() = schemeOrg.[GetType]().GetProperties()
		Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' A new object per row keeps the list entries from sharing one instance.
            schemeOrg = New p_SchemeOrg()
            For Each info As PropertyInfo In propertyInfo
                ' DBNull cells are mapped back to Nothing so that nullable properties stay unset.
                If dr(info.Name) Is DBNull.Value Then
                    info.SetValue(schemeOrg, Nothing, Nothing)
                Else
                    info.SetValue(schemeOrg, dr(info.Name), Nothing)
                End If
            Next
            p_schemeorgList.Add(schemeOrg)
        Next
        schemeOrg = DirectCast(Nothing, p_SchemeOrg)
        propertyInfo = DirectCast(Nothing, PropertyInfo())
        Return p_schemeorgList
    End Function


    Public Shared Function ToDataTable(p_schemeorgList As List(Of p_SchemeOrg)) As DataTable
        ' An empty list yields Nothing rather than an empty table.
        If p_schemeorgList.Count = 0 Then
            Return Nothing
        End If
        ' Columns follow the property order of the first item's runtime type, and the same
        ' metadata is used to fill every row.
        Dim propertyInfo As PropertyInfo() = p_schemeorgList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim i As Integer = 0
        While i < propertyInfo.Length
            Dim [property] As PropertyInfo = propertyInfo(i)
            ' DataColumn cannot take a Nullable type, so the underlying type is cut out of the
            ' type's name: "System.Nullable`1[System.Int32]" gives "[System.Int32]" from the
            ' bracket onward, then "System.Int32" once the brackets are removed. Type.GetType then
            ' resolves that name without throwing and ignoring case.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While
        i = 0
		Dim schemeOrg As p_SchemeOrg 
		Dim dr As DataRow
        While i < p_schemeorgList.Count
            schemeOrg = p_schemeorgList(i)
            dr = dt.NewRow()
            For Each info As PropertyInfo In propertyInfo
                ' Nothing values are stored as DBNull, so a property that is Nothing becomes an
                ' empty cell rather than causing an error.
                If info.GetValue(schemeOrg, Nothing) Is Nothing Then
                    dr(info.Name) = DBNull.Value
                Else
                    dr(info.Name) = info.GetValue(schemeOrg, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            i += 1
        End While
        dr = DirectCast(Nothing, DataRow)
        propertyInfo = DirectCast(Nothing, PropertyInfo())
        Return dt
    End Function

#End Region
  
End Class

End Namespace
