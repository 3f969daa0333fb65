Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model


Namespace DataAccessLayer


''' <summary>
''' Maps p_CommitteeMember objects to rows of the p_CommitteeMember table through Enterprise Library
''' Database objects, with insert, update, delete and select, plus reflection-based conversion
''' between DataTable rows and objects. Every public overload funnels into one full method per
''' operation. That method picks the database from the given connection string name, or from
''' ConfigManager.ConnectionStringName when that name is empty. Field values are sent as parameters,
''' while criteria strings given to Update, Delete and Retrieve are pasted as text after "where".
''' When a DbTransaction is passed, commands run on it and its connection is left to the caller;
''' otherwise any still-open command connection is closed afterwards.
''' </summary>
Public Class p_CommitteeMemberDalc


#Region "Insert Method"

''' <summary>
''' The Insert overloads differ only in which of transaction, connection string name and output key
''' they supply. Missing ones default to Nothing, an empty name (meaning the configured default) and
''' a local key variable that receives the new id and is then discarded.
''' </summary>
Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember)
	
	Dim CommitteeMemberId As Integer = 0 
	
	Insert(p_committeemember, Nothing, String.Empty, CommitteeMemberId)

End Sub

Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, connectionStringName as String)
	
	Dim CommitteeMemberId As Integer = 0 
	
	Insert(p_committeemember, Nothing, connectionStringName, CommitteeMemberId)

End Sub

''' <summary>
''' CommitteeMemberId is passed ByRef so the caller receives the identity value generated by the
''' insert.
''' </summary>
Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, byRef CommitteeMemberId As Integer)

	Insert(p_committeemember, Nothing, String.Empty, CommitteeMemberId)

End Sub

Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, connectionStringName as String, byRef CommitteeMemberId As Integer)

	Insert(p_committeemember, Nothing, connectionStringName, CommitteeMemberId)

End Sub

Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction, byRef CommitteeMemberId As Integer)
	
	Insert(p_committeemember, transaction, String.Empty, CommitteeMemberId)

End Sub

Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction, connectionStringName as String)
	
	Dim CommitteeMemberId As Integer = 0 
	
	Insert(p_committeemember, transaction, connectionStringName, CommitteeMemberId)

End Sub

Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction)
	
	Dim CommitteeMemberId As Integer = 0 
	
	Insert(p_committeemember, transaction, String.Empty, CommitteeMemberId)

End Sub

	''' <summary>
	''' Sends one batch whose second statement, select scope_identity(), returns the identity
	''' produced by the insert and stores it in CommitteeMemberId. All twelve data columns are
	''' always listed, so a property left as Nothing is inserted as NULL rather than omitted.
	''' CommitteeMemberId is not in the column list; its value comes back from scope_identity().
	''' </summary>
	Public Shared Sub Insert(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction, connectionStringName as String, byRef CommitteeMemberId As Integer)

        Dim db As Database
        ' An empty or Nothing name falls back to the application-wide connection string name;
        ' Update, Delete and Retrieve use the same selection.
        if String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName )
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim Cmd As DbCommand
		Dim Value As Object

        ' Placeholders come from BuildParameterName, so the SQL text and the AddInParameter calls
        ' below use the same provider-specific name, such as @CommitteeId on SQL Server.
        Dim sqlCommand As New StringBuilder()

		sqlCommand.Append("insert into p_CommitteeMember(")
		sqlCommand.Append("[CommitteeId], [CommitteeMemberTypeId], [DesignationId], [EmployeeId], [JoinDate], [LeaveDate], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("CommitteeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CommitteeMemberTypeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("DesignationId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("JoinDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LeaveDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' scope_identity() returns only the identity made in this scope, so identities created by
        ' triggers on other tables are not picked up. It comes back as a decimal, which CType
        ' narrows to Integer below.
        sqlCommand.Append(" select scope_identity()")

        Cmd = db.GetSqlStringCommand(sqlCommand.toString)

		' The single Value variable is reused for all twelve fields, so each branch must set it
		' before its AddInParameter call. A nullable field without a value is bound as DBNull.
		If (p_committeemember.CommitteeId.HasValue ) Then
			Value = p_committeemember.CommitteeId 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, Value)
		
		If (p_committeemember.CommitteeMemberTypeId.HasValue ) Then
			Value = p_committeemember.CommitteeMemberTypeId 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("CommitteeMemberTypeId"), DbType.Int32, Value)
		
		If (p_committeemember.DesignationId.HasValue ) Then
			Value = p_committeemember.DesignationId 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("DesignationId"), DbType.Int32, Value)
		
		If (p_committeemember.EmployeeId.HasValue ) Then
			Value = p_committeemember.EmployeeId 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, Value)
		
		' Dates also treat DateTime.MinValue as no value, so a JoinDate equal to DateTime.MinValue
		' is written as NULL. Integer fields have no such sentinel here, so Integer.MinValue is
		' inserted as that number, unlike in Update.
		If (p_committeemember.JoinDate.HasValue AndAlso p_committeemember.JoinDate.Value <> DateTime.MinValue) Then
			Value = p_committeemember.JoinDate 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("JoinDate"), DbType.DateTime, Value)
		
		If (p_committeemember.LeaveDate.HasValue AndAlso p_committeemember.LeaveDate.Value <> DateTime.MinValue) Then
			Value = p_committeemember.LeaveDate 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("LeaveDate"), DbType.DateTime, Value)
		
		' Remarks is a reference type, so only Nothing becomes NULL; an empty string is stored as
		' an empty string.
		If (p_committeemember.Remarks IsNot Nothing ) Then
			Value = p_committeemember.Remarks 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("Remarks"), DbType.String, Value)
		
		If (p_committeemember.Status.HasValue ) Then
			Value = p_committeemember.Status 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("Status"), DbType.Int32, Value)
		
		If (p_committeemember.CreatedBy.HasValue ) Then
			Value = p_committeemember.CreatedBy 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, Value)
		
		If (p_committeemember.CreatedOn.HasValue AndAlso p_committeemember.CreatedOn.Value <> DateTime.MinValue) Then
			Value = p_committeemember.CreatedOn 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, Value)
		
		If (p_committeemember.LastModifiedBy.HasValue ) Then
			Value = p_committeemember.LastModifiedBy 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, Value)
		
		If (p_committeemember.LastModifiedOn.HasValue AndAlso p_committeemember.LastModifiedOn.Value <> DateTime.MinValue) Then
			Value = p_committeemember.LastModifiedOn 
		Else
			Value = System.DBNull.Value 
		End If
		db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, Value)

		
		' Without a transaction, the Database object runs the command on a connection it supplies.
		' With a transaction, the command runs on the transaction's connection, and commit or
		' rollback is left to the caller. If the scalar cannot be converted to Integer, CType
		' throws and CommitteeMemberId keeps its previous value.
		Try
			If (transaction Is Nothing) Then
				CommitteeMemberId = CType(db.ExecuteScalar(Cmd), Integer)
			Else
				CommitteeMemberId = CType(db.ExecuteScalar(Cmd, transaction), Integer)
			End If
			
			
			
		Catch ex As Exception
			Throw ex
		Finally
			' Closing applies only when there is no transaction, because the transaction's
			' connection belongs to the caller and must stay open for its later commands.
			If (transaction Is Nothing) Then
			   If (Cmd.Connection IsNot Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then Cmd.Connection.Close()
			End If
		End Try

	End Sub

#End Region

#Region "Update Method"

	''' <summary>
	''' Update overloads pass Nothing as criteria, meaning match by CommitteeMemberId, or pass a
	''' caller-supplied where text. All return the number of rows the database reports as affected.
	''' </summary>
	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, Nothing, Nothing, String.Empty)

		Return rowsAffected

	End Function

	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, Nothing, transaction, String.Empty)

		Return rowsAffected

	End Function

	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction, connectionStringName as String) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, Nothing, transaction, connectionStringName)

		Return rowsAffected

	End Function

	''' <summary>
	''' With criteria, the entity's CommitteeMemberId is not used, and every row matching the where
	''' text receives the same column values.
	''' </summary>
	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal criteria as String) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, criteria, Nothing, String.Empty)

		return rowsAffected

	End Function

	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal criteria as String, connectionStringName as String) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, criteria, Nothing, connectionStringName)

		return rowsAffected

	End Function

	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal criteria as String, ByVal transaction As DbTransaction) As Integer

		Dim rowsAffected As Integer = Update(p_committeemember, criteria, transaction, String.Empty)

		return rowsAffected
	End Function

	Public Shared Function Update(ByVal p_committeemember As p_CommitteeMember, ByVal criteria as String, ByVal transaction As DbTransaction, connectionStringName as String) As Integer

		Dim db As Database
        if String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName )
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim Cmd As DbCommand

        Dim sqlCommand As New StringBuilder()

		If (p_committeemember.CommitteeId.HasValue) Then
			' A comma is needed before every clause except the first. The builder is still empty
			' before the first clause because the "update ... set" prefix is added only later.
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("CommitteeId = {0}", db.BuildParameterName("CommitteeId"))
		End If
		
		If (p_committeemember.CommitteeMemberTypeId.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("CommitteeMemberTypeId = {0}", db.BuildParameterName("CommitteeMemberTypeId"))
		End If
		
		If (p_committeemember.DesignationId.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
		End If
		
		If (p_committeemember.EmployeeId.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
		End If
		
		If (p_committeemember.JoinDate.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("JoinDate = {0}", db.BuildParameterName("JoinDate"))
		End If
		
		If (p_committeemember.LeaveDate.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("LeaveDate = {0}", db.BuildParameterName("LeaveDate"))
		End If
		
		' Remarks has no NULL sentinel here: Nothing leaves it unchanged, and any string,
		' including an empty one, overwrites it.
		If (p_committeemember.Remarks IsNot Nothing) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
		End If
		
		If (p_committeemember.Status.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
		End If
		
		If (p_committeemember.CreatedBy.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
		
		If (p_committeemember.CreatedOn.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
		
		If (p_committeemember.LastModifiedBy.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
		
		If (p_committeemember.LastModifiedOn.HasValue) Then
			If (String.IsNullOrEmpty(sqlCommand.ToString()) = False) Then 
				sqlCommand.Append(", ")
			End If 
			sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

        ' If no field carries a value there is nothing to set, so 0 is returned without opening a
        ' connection or checking whether the row exists.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' By default the row is matched on the entity's CommitteeMemberId, bound as a parameter.
        ' Otherwise criteria is appended as SQL text and must be a complete condition, for example
        ' "CommitteeId = 3".
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  CommitteeMemberId = {0}", db.BuildParameterName("CommitteeMemberId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at position 0 only after the emptiness check above, which relies
        ' on the builder holding just the SET clauses.
        sqlCommand.Insert(0, "update p_CommitteeMember set ")

        Cmd = db.GetSqlStringCommand(sqlCommand.toString())

		' Parameters are added under exactly the same conditions as the SET clauses above. A
		' clause whose parameter is not added fails at execution, so the two blocks must change
		' together.
		If (p_committeemember.CommitteeId.HasValue) Then
			' Integer.MinValue is the caller's way to store NULL in an integer column.
			If (p_committeemember.CommitteeId.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("CommitteeId"), DbType.Int32, p_committeemember.CommitteeId)
			End If
		End If
		
		If (p_committeemember.CommitteeMemberTypeId.HasValue) Then
			If (p_committeemember.CommitteeMemberTypeId.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("CommitteeMemberTypeId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("CommitteeMemberTypeId"), DbType.Int32, p_committeemember.CommitteeMemberTypeId)
			End If
		End If
		
		If (p_committeemember.DesignationId.HasValue) Then
			If (p_committeemember.DesignationId.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("DesignationId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("DesignationId"), DbType.Int32, p_committeemember.DesignationId)
			End If
		End If
		
		If (p_committeemember.EmployeeId.HasValue) Then
			If (p_committeemember.EmployeeId.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, p_committeemember.EmployeeId)
			End If
		End If
		
		If (p_committeemember.JoinDate.HasValue) Then
			If (p_committeemember.JoinDate.Value = DateTime.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("JoinDate"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("JoinDate"), DbType.DateTime, p_committeemember.JoinDate)
			End If
		End If
		
		If (p_committeemember.LeaveDate.HasValue) Then
			If (p_committeemember.LeaveDate.Value = DateTime.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("LeaveDate"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("LeaveDate"), DbType.DateTime, p_committeemember.LeaveDate)
			End If
		End If
		
		' The Remarks value is bound directly, because there is no NULL branch for it.
		If (p_committeemember.Remarks IsNot Nothing) Then
			db.AddInParameter(Cmd, db.BuildParameterName("Remarks"), DbType.String, p_committeemember.Remarks)
		End If
		
		If (p_committeemember.Status.HasValue) Then
			If (p_committeemember.Status.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("Status"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("Status"), DbType.Int32, p_committeemember.Status)
			End If
		End If
		
		If (p_committeemember.CreatedBy.HasValue) Then
			If (p_committeemember.CreatedBy.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, p_committeemember.CreatedBy)
			End If
		End If
		
		If (p_committeemember.CreatedOn.HasValue) Then
			If (p_committeemember.CreatedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_committeemember.CreatedOn)
			End If
		End If
		
		If (p_committeemember.LastModifiedBy.HasValue) Then
			If (p_committeemember.LastModifiedBy.Value = Integer.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_committeemember.LastModifiedBy)
			End If
		End If
		
		If (p_committeemember.LastModifiedOn.HasValue) Then
			If (p_committeemember.LastModifiedOn.Value = DateTime.MinValue) Then
				db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
			Else
				db.AddInParameter(Cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_committeemember.LastModifiedOn)
			End If
		End If

        ' The key parameter is added only in the default case. With custom criteria no
        ' CommitteeMemberId parameter exists, so the criteria text cannot refer to one.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(Cmd, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, p_committeemember.CommitteeMemberId)
        End If

		Dim rowsAffected As Integer = 0

		' Exceptions are rethrown to the caller, and the Finally block runs on success and failure
		' alike.
		Try
			If (transaction Is Nothing) Then
				rowsAffected = db.ExecuteNonQuery(Cmd)
			Else
				rowsAffected = db.ExecuteNonQuery(Cmd, transaction)
			End If

		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) Then
				If (Cmd.Connection IsNot Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then Cmd.Connection.Close()
			End If
		End Try
		
		Return rowsAffected

	End Function

#End Region

#Region "Delete Methods"

	''' <summary>
	''' Overloads taking an entity delete the row whose CommitteeMemberId matches. Overloads taking
	''' criteria pass Nothing as the entity and delete every row matching the where text.
	''' </summary>
	Public Shared Function Delete(ByVal p_committeemember As p_CommitteeMember) As Integer

		Dim rowsAffected As Integer = Delete(p_committeemember, Nothing, Nothing, String.Empty)

		Return rowsAffected

	End Function

	Public Shared Function Delete(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction) As Integer

		Dim rowsAffected As Integer = Delete(p_committeemember, Nothing, transaction, String.Empty)

		Return rowsAffected

	End Function

	Public Shared Function Delete(ByVal p_committeemember As p_CommitteeMember, ByVal transaction As DbTransaction, connectionStringName as String) As Integer

		Dim rowsAffected As Integer = Delete(p_committeemember, Nothing, transaction, connectionStringName)

		Return rowsAffected

	End Function

	''' <summary>
	''' Criteria must be non-empty here: with empty criteria, the full method reads
	''' CommitteeMemberId from the entity, which these overloads pass as Nothing.
	''' </summary>
	Public Shared Function Delete(ByVal criteria as String) As Integer

		Dim rowsAffected As Integer = Delete(nothing, criteria, Nothing, String.Empty)

		Return rowsAffected

	End Function

	Public Shared Function Delete(ByVal criteria as String, connectionStringName as String) As Integer

		Dim rowsAffected As Integer = Delete(nothing, criteria, Nothing, connectionStringName)

		Return rowsAffected

	End Function

	Public Shared Function Delete(ByVal criteria as String, ByVal transaction As DbTransaction) As Integer

		Dim rowsAffected As Integer = Delete(nothing, criteria, transaction, String.Empty)

		Return rowsAffected
	End Function

	''' <summary>
	''' Returns the number of rows removed, which is 0 when nothing matches. Whether criteria is
	''' empty decides which one is used: the entity key or the criteria text.
	''' </summary>
	Public Shared Function Delete(ByVal p_committeemember As p_CommitteeMember, ByVal criteria as String, ByVal transaction As DbTransaction, connectionStringName as String) As Integer

		Dim db As Database
        if String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim Cmd As DbCommand

        Dim sqlCommand As New StringBuilder

		sqlCommand.AppendFormat("delete from p_CommitteeMember")

        ' With criteria such as "CommitteeId = 3", every member row of that committee is removed
        ' by one statement.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where CommitteeMemberId =  {0}", db.BuildParameterName("CommitteeMemberId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

		Cmd = db.GetSqlStringCommand(sqlCommand.toString)

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(Cmd, db.BuildParameterName("CommitteeMemberId"), DbType.Int32, p_committeemember.CommitteeMemberId)
        End If

		Dim rowsAffected As Integer = 0

		Try
			If (transaction Is Nothing) Then
				rowsAffected = db.ExecuteNonQuery(Cmd)
			Else
				rowsAffected = db.ExecuteNonQuery(Cmd, transaction)
			End If

		Catch ex As Exception
			Throw (ex)
		Finally
			If (transaction Is Nothing) Then
				If (Cmd.Connection IsNot Nothing AndAlso Cmd.Connection.State = ConnectionState.Open) Then Cmd.Connection.Close()
			End If
		End Try
		
		Return rowsAffected

	End Function

#End Region

#Region "Select Methods"

	''' <summary>
	''' Returns one p_CommitteeMember per row of "select * from p_CommitteeMember", filtered by
	''' criteria pasted after "where" when it is non-empty. An empty result gives an empty list, not
	''' Nothing.
	''' </summary>
	Public Shared Function Retrieve(ByVal criteria as String, connectionStringName as String) As List(Of p_CommitteeMember)

		Dim sqlCommand As String = "select * from p_CommitteeMember"

		If (String.IsNullOrEmpty(criteria) = False) Then
			sqlCommand &= " where " & criteria
		End If

		Dim db As Database
		if String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End if

		Dim dataReader As DbDataReader = Nothing

        Dim p_committeememberList As List(Of p_CommitteeMember)

		Try
			' BuildList reads the whole reader before the Finally block closes it. Returning from
			' inside Try still runs Finally, so the reader is closed before the caller gets the
			' list.
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

            p_committeememberList = BuildList(dataReader)

			Return p_committeememberList

		Catch ex As Exception
			Throw ex
		Finally
			' The reader is still Nothing if ExecuteReader itself threw, so it is checked before
			' closing.
			If (Not (dataReader Is Nothing)) Then
				If (Not dataReader.IsClosed) Then dataReader.Close()
			End If
		End Try

	End Function

	Public Shared Function Retrieve() As List(Of p_CommitteeMember)

		Dim p_committeememberList As List(Of p_CommitteeMember) = Retrieve(String.Empty, String.Empty)

		Return p_committeememberList

	End Function

	Public Shared Function Retrieve(ByVal criteria as String) As List(Of p_CommitteeMember)

		Dim p_committeememberList As List(Of p_CommitteeMember) = Retrieve(criteria, String.Empty)

		Return p_committeememberList

	End Function

	''' <summary>
	''' For id 42 this builds the criteria "CommitteeMemberId = 42", with the Integer formatted into
	''' the text. Returns the first matching object, or Nothing when no row has that id.
	''' </summary>
	Public Shared Function RetrieveByKey(ByVal committeememberid As Integer, connectionStringName as String) As p_CommitteeMember

        Dim p_committeememberList As List(Of p_CommitteeMember) = Retrieve(String.Format("CommitteeMemberId = {0}", committeememberid), connectionStringName)

		If (p_committeememberList.Count = 0) Then Return Nothing

		Return p_committeememberList(0)

	End Function

	Public Shared Function RetrieveByKey(ByVal committeememberid As Integer) As p_CommitteeMember

		Dim p_committeemember As p_CommitteeMember = RetrieveByKey(committeememberid, String.Empty)

		Return p_committeemember

	End Function


#End Region


	''' <summary>
	''' Turns each reader row into a new p_CommitteeMember, reading columns by name, so their order
	''' in the select does not matter. Every column named below must exist in the result, or the
	''' reader indexer throws.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_CommitteeMember)

        Dim p_committeememberList As New List(Of p_CommitteeMember)

        Dim p_committeemember As p_CommitteeMember

		While dataReader.Read()

            p_committeemember = New p_CommitteeMember()
			
			' IsDBNull guards each cast, because CType from DBNull to Integer or DateTime would
			' throw. A NULL column leaves the property as the new object holds it by default.
			If (Not IsDBNull(dataReader("CommitteeMemberId"))) Then
				p_committeemember.CommitteeMemberId = CType(dataReader("CommitteeMemberId"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("CommitteeId"))) Then
				p_committeemember.CommitteeId = CType(dataReader("CommitteeId"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("CommitteeMemberTypeId"))) Then
				p_committeemember.CommitteeMemberTypeId = CType(dataReader("CommitteeMemberTypeId"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("DesignationId"))) Then
				p_committeemember.DesignationId = CType(dataReader("DesignationId"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("EmployeeId"))) Then
				p_committeemember.EmployeeId = CType(dataReader("EmployeeId"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("JoinDate"))) Then
				p_committeemember.JoinDate = CType(dataReader("JoinDate"), DateTime)
			End If
			
			If (Not IsDBNull(dataReader("LeaveDate"))) Then
				p_committeemember.LeaveDate = CType(dataReader("LeaveDate"), DateTime)
			End If
			
			' Remarks goes through the same guard, so a NULL remark leaves Remarks unassigned
			' rather than set to an empty string.
			If (Not IsDBNull(dataReader("Remarks"))) Then
				p_committeemember.Remarks = CType(dataReader("Remarks"), String)
			End If
			
			If (Not IsDBNull(dataReader("Status"))) Then
				p_committeemember.Status = CType(dataReader("Status"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("CreatedBy"))) Then
				p_committeemember.CreatedBy = CType(dataReader("CreatedBy"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("CreatedOn"))) Then
				p_committeemember.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
			End If
			
			If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
				p_committeemember.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
			End If
			
			If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
				p_committeemember.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
			End If
            ' The list keeps the reader's row order, which is whatever the database returns, since
            ' the select has no order by.
            p_committeememberList.Add(p_committeemember)
		End While

		Return p_committeememberList

	End Function

    ''' <summary>
    ''' Maps DataTable rows back to p_CommitteeMember objects by property name through reflection,
    ''' the reverse of ToDataTable. Every public property needs a column of the same name, or the
    ''' DataRow indexer throws; extra columns are ignored.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_CommitteeMember)

        ' An empty table returns Nothing, not an empty list, so callers must check for Nothing
        ' before iterating.
        If (dt.Rows.Count = 0) Then Return Nothing

        Dim p_committeememberList As New List(Of p_CommitteeMember)
        Dim p_committeemember As New p_CommitteeMember
        ' Property metadata is read once from a template instance and reused for every row.
        Dim properties() As System.Reflection.PropertyInfo = p_committeemember.[GetType]().GetProperties()
        Dim row As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            p_committeemember = New p_CommitteeMember()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' A DBNull cell sets the property to Nothing, which leaves a nullable property
                ' without a value. Any other cell is assigned as it is, so its type must fit the
                ' property, for example an Int32 column for an Integer? property.
                If row([property].Name) Is DBNull.Value Then
                    [property].SetValue(p_committeemember, Nothing, Nothing)
                Else
                    [property].SetValue(p_committeemember, row([property].Name), Nothing)
                End If
            Next

            p_committeememberList.Add(p_committeemember)
        Next

        p_committeemember = Nothing
        properties = Nothing

        Return p_committeememberList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' item; an empty list returns Nothing. Column types come from the first item's runtime type,
    ''' and the same properties are read from every item.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal p_committeememberList As List(Of p_CommitteeMember)) As DataTable

        If (p_committeememberList.Count = 0) Then Return Nothing

        Dim properties() As System.Reflection.PropertyInfo = p_committeememberList(0).[GetType]().GetProperties()
        Dim dt As New DataTable()
        For i As Integer = 0 To properties.Length - 1
            Dim [property] As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn cannot take Nullable(Of T), so for generic properties the underlying type
            ' name is cut out of the type's text form. For example,
            ' "System.Nullable`1[System.Int32]" is cut from the first "[" to "[System.Int32]" and
            ' stripped of brackets to "System.Int32". Type.GetType is then called with
            ' throwOnError False and ignoreCase True.
            If [property].PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn([property].Name, System.Type.[GetType]([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next

        Dim row As DataRow
        Dim p_committeemember As p_CommitteeMember
        For Each p_committeemember In p_committeememberList
            row = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' Nothing values, including nullable properties without a value, become DBNull so
                ' the cell reads as missing; a property holding a value is stored unwrapped.
                If [property].GetValue(p_committeemember, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(p_committeemember, Nothing)
                End If
            Next
            dt.Rows.Add(row)
        Next

        row = Nothing
        properties = Nothing

        Return dt

    End Function

End Class

End Namespace
