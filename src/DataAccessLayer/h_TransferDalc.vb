Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Reflection

Namespace DataAccessLayer
''' <summary>
''' Data access for rows of the h_Transfer table, with every public method Shared. Each write path
''' picks a Database from Enterprise Library's DatabaseFactory, builds parameterised SQL in a
''' StringBuilder, and runs it either on its own connection or inside a caller-supplied
''' DbTransaction. Read paths turn rows into h_Transfer models. The reflection helpers convert
''' between model lists and DataTables. The SQL text and the parameter list are always built from
''' the same fields in the same order.
''' </summary>
Public Class h_TransferDalc
#Region "Insert Overloads"
	''' <summary>
	''' Each Insert overload below forwards to the four-argument form. A transaction of Nothing
	''' means run outside any transaction, and String.Empty means use the default connection string
	''' name. Overloads without a ByRef TransferOrderId pass a local variable, so the generated key
	''' is dropped.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer)
		Dim TransferOrderId As Integer = 0
		 Insert(h_transfer, Nothing, String.Empty, TransferOrderId)
	End Sub 
    Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal connectionStringName As String)
        Dim TransferOrderId As Integer = 0
		 Insert(h_transfer, Nothing, connectionStringName, TransferOrderId)
    End Sub 
	''' <summary>
	''' The key produced by the insert is written back through the ByRef TransferOrderId. For
	''' example, if the database assigns 57, the caller's variable holds 57 after the call.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByRef TransferOrderId As Integer)
		 Insert(h_transfer, Nothing, String.Empty, TransferOrderId)
	End Sub 
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal connectionStringName As String, ByRef TransferOrderId As Integer)
		 Insert(h_transfer, Nothing, connectionStringName, TransferOrderId)
	End Sub 
	''' <summary>
	''' Passing a transaction runs the insert on that transaction's connection and leaves closing it
	''' to the caller.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction, ByRef TransferOrderId As Integer)
		 Insert(h_transfer, transaction, String.Empty, TransferOrderId)
	End Sub 
    Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim TransferOrderId As Integer = 0
		 Insert(h_transfer, transaction, connectionStringName, TransferOrderId)
    End Sub 
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction)
        Dim TransferOrderId As Integer = 0
		 Insert(h_transfer, transaction, String.Empty, TransferOrderId)
	End Sub 
	''' <summary>
	''' Writes one h_Transfer as a new row and returns the generated key through TransferOrderId.
	''' All 25 data columns are always listed, so a field with no value becomes NULL rather than a
	''' column default. TransferOrderId itself is never inserted and is taken from scope_identity in
	''' the same batch.
	''' </summary>
	Public Overloads Shared Sub Insert(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef TransferOrderId As Integer)
		Dim db As Database

		' An empty or Nothing name falls back to ConfigManager.ConnectionStringName. The same
		' choice is repeated in Update, Delete and Retrieve.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As DbCommand
		Dim value As Object

		' Execute the command inside a try/catch block
		Dim sqlCmd As StringBuilder = New StringBuilder()
		sqlCmd.Append("insert into h_Transfer(")
		' The column list must stay in the same order as the placeholders appended below. Adding a
		' column means adding it here, as a placeholder, and as a parameter.
		sqlCmd.Append("[TransferTypeId], [RelieveTypeId], [JointTypeId], [EmployeeId], [EffectiveDate], [PresentAppointmentDate], [OrgElementId], [OrgElementDepartmentId], [OrgElementIdNew], [OrgElementDepartmentIdNew], [TransferRefNumber], [RelievingDate], [ProposedJoiningDate], [JoiningDate], [RelieveRefNumber], [JoinRefNumber], [RelievedBy], [JoiningBy], [TransferRemarks], [RelievingRemarks], [JoiningRemarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
		sqlCmd.Append(") values( ")
        ' Placeholders come from db.BuildParameterName, so the text uses the parameter prefix of
        ' whichever database the factory returned. The same call names each parameter below,
        ' keeping text and parameter names in step.
        sqlCmd.AppendFormat("{0}", db.BuildParameterName("TransferTypeId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RelieveTypeId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("JointTypeId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("EffectiveDate"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("PresentAppointmentDate"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("OrgElementIdNew"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentIdNew"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("TransferRefNumber"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RelievingDate"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("ProposedJoiningDate"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("JoiningDate"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RelieveRefNumber"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("JoinRefNumber"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RelievedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("JoiningBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("TransferRemarks"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("RelievingRemarks"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("JoiningRemarks"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCmd.Append(")")
		' Appending scope_identity to the same command batch makes ExecuteScalar return the
		' identity value created by this insert. Other inserts in the session or from triggers do
		' not affect it.
		sqlCmd.Append(" select scope_identity()")
        ' The whole parameterised batch becomes a single text command. Every value goes through
        ' AddInParameter rather than being spliced into the string.
        cmd = db.GetSqlStringCommand(sqlCmd.ToString())
		' Each nullable integer is sent as DBNull when it has no value. In Insert, integers are
		' checked only with HasValue, so an Int32.MinValue here is written as that number.
		If h_transfer.TransferTypeId.HasValue Then
			value = h_transfer.TransferTypeId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("TransferTypeId"), DbType.Int32, value)
		If h_transfer.RelieveTypeId.HasValue Then
			value = h_transfer.RelieveTypeId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("RelieveTypeId"), DbType.Int32, value)
		If h_transfer.JointTypeId.HasValue Then
			value = h_transfer.JointTypeId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("JointTypeId"), DbType.Int32, value)
		If h_transfer.EmployeeId.HasValue Then
			value = h_transfer.EmployeeId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, value)
		' Dates carry two null cases. A missing value and DateTime.MinValue both become NULL, so a
		' model whose date was never set still inserts cleanly.
		If h_transfer.EffectiveDate.HasValue AndAlso h_transfer.EffectiveDate.Value <> DateTime.MinValue Then
			value = h_transfer.EffectiveDate
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("EffectiveDate"), DbType.DateTime, value)
		If h_transfer.PresentAppointmentDate.HasValue AndAlso h_transfer.PresentAppointmentDate.Value <> DateTime.MinValue Then
			value = h_transfer.PresentAppointmentDate
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentDate"), DbType.DateTime, value)
		If h_transfer.OrgElementId.HasValue Then
			value = h_transfer.OrgElementId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, value)
		If h_transfer.OrgElementDepartmentId.HasValue Then
			value = h_transfer.OrgElementDepartmentId
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, value)
		If h_transfer.OrgElementIdNew.HasValue Then
			value = h_transfer.OrgElementIdNew
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, value)
		If h_transfer.OrgElementDepartmentIdNew.HasValue Then
			value = h_transfer.OrgElementDepartmentIdNew
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, value)
		' String fields become NULL only when Nothing. An empty string is inserted as an empty
		' string.
		If Not (h_transfer.TransferRefNumber Is Nothing) Then
			value = h_transfer.TransferRefNumber
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("TransferRefNumber"), DbType.String, value)
		If h_transfer.RelievingDate.HasValue AndAlso h_transfer.RelievingDate.Value <> DateTime.MinValue Then
			value = h_transfer.RelievingDate
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("RelievingDate"), DbType.DateTime, value)
		If h_transfer.ProposedJoiningDate.HasValue AndAlso h_transfer.ProposedJoiningDate.Value <> DateTime.MinValue Then
			value = h_transfer.ProposedJoiningDate
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("ProposedJoiningDate"), DbType.DateTime, value)
		If h_transfer.JoiningDate.HasValue AndAlso h_transfer.JoiningDate.Value <> DateTime.MinValue Then
			value = h_transfer.JoiningDate
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("JoiningDate"), DbType.DateTime, value)
		If Not (h_transfer.RelieveRefNumber Is Nothing) Then
			value = h_transfer.RelieveRefNumber
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("RelieveRefNumber"), DbType.String, value)
		If Not (h_transfer.JoinRefNumber Is Nothing) Then
			value = h_transfer.JoinRefNumber
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("JoinRefNumber"), DbType.String, value)
		If h_transfer.RelievedBy.HasValue Then
			value = h_transfer.RelievedBy
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("RelievedBy"), DbType.Int32, value)
		If h_transfer.JoiningBy.HasValue Then
			value = h_transfer.JoiningBy
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("JoiningBy"), DbType.Int32, value)
		If Not (h_transfer.TransferRemarks Is Nothing) Then
			value = h_transfer.TransferRemarks
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("TransferRemarks"), DbType.String, value)
		If Not (h_transfer.RelievingRemarks Is Nothing) Then
			value = h_transfer.RelievingRemarks
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("RelievingRemarks"), DbType.String, value)
		If Not (h_transfer.JoiningRemarks Is Nothing) Then
			value = h_transfer.JoiningRemarks
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("JoiningRemarks"), DbType.String, value)
		If h_transfer.CreatedBy.HasValue Then
			value = h_transfer.CreatedBy
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, value)
		If h_transfer.CreatedOn.HasValue AndAlso h_transfer.CreatedOn.Value <> DateTime.MinValue Then
			value = h_transfer.CreatedOn
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)
		If h_transfer.LastModifiedBy.HasValue Then
			value = h_transfer.LastModifiedBy
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)
		If h_transfer.LastModifiedOn.HasValue AndAlso h_transfer.LastModifiedOn.Value <> DateTime.MinValue Then
			value = h_transfer.LastModifiedOn
		Else
			value = DBNull.Value
        End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

		' ExecuteScalar returns the first column of the first row, which here is the
		' scope_identity value.
		Try
			If transaction Is Nothing Then
				' scope_identity yields a decimal value that CInt narrows to Integer. If the batch
				' returns DBNull, the conversion throws and TransferOrderId is not assigned.
				TransferOrderId = CInt(db.ExecuteScalar(cmd))
			Else
				TransferOrderId = CInt(db.ExecuteScalar(cmd, transaction))
			End If
		Catch ex As Exception
            Throw (ex)
		Finally
			' The connection is closed only when this method owns it. With a caller's transaction,
			' the connection must stay open for the remaining work and the commit or rollback.
			If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
	End Sub 
#End Region 

#Region "Update Overloads"
	''' <summary>
	''' Every Update overload forwards to the four-argument form. A criteria of Nothing means update
	''' by the model's TransferOrderId, and the result is the number of rows affected.
	''' </summary>
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer) As Integer
		Update = Update(h_transfer, Nothing, Nothing, String.Empty)
	End Function 
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction) As Integer
		Update = Update(h_transfer, Nothing, transaction, String.Empty)
	End Function 
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Update = Update(h_transfer, Nothing, transaction, connectionStringName)
	End Function 
	''' <summary>
	''' A non-empty criteria replaces the key match. Every row matching it receives the same SET
	''' values, and the model's TransferOrderId is ignored.
	''' </summary>
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal criteria As String) As Integer
		Update = Update(h_transfer, criteria, Nothing, String.Empty)
	End Function 
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Update = Update(h_transfer, criteria, Nothing, connectionStringName)
	End Function 
	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
		Update = Update(h_transfer, criteria, transaction, String.Empty)
	End Function 
   	''' <summary>
   	''' Performs a partial update that only touches fields the model carries. Nullable fields with
   	''' HasValue and strings that are not Nothing go into the SET list. The sentinels Int32.MinValue
   	''' and DateTime.MinValue mean set the column to NULL. A string field cannot be set to NULL
   	''' here, because Nothing means leave the column unchanged. It returns 0 without running
   	''' anything when no field is set.
   	''' </summary>
   	Public Overloads Shared Function Update(ByVal h_transfer As h_Transfer, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Dim db As Database

		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

        Dim cmd As DbCommand

        ' Execute the command inside a try/catch block
        Dim sqlCmd As StringBuilder = New StringBuilder()
	    
        ' A field is included in SET only when it has a value. The builder is still empty before
        ' the first included field, so that field gets no leading comma and each later one does.
        If h_transfer.TransferTypeId.HasValue Then
			  If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
				  sqlCmd.Append(", ")
			  End If
              sqlCmd.AppendFormat("TransferTypeId = {0}", db.BuildParameterName("TransferTypeId"))
		End If
        If h_transfer.RelieveTypeId.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("RelieveTypeId = {0}", db.BuildParameterName("RelieveTypeId"))
		End If
        If h_transfer.JointTypeId.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("JointTypeId = {0}", db.BuildParameterName("JointTypeId"))
		End If
        If h_transfer.EmployeeId.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
		End If
        ' Date fields are included whenever HasValue is true, including when the value is
        ' DateTime.MinValue. That sentinel is turned into NULL when the parameter is added below.
        If h_transfer.EffectiveDate.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("EffectiveDate = {0}", db.BuildParameterName("EffectiveDate"))
		End If
        If h_transfer.PresentAppointmentDate.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("PresentAppointmentDate = {0}", db.BuildParameterName("PresentAppointmentDate"))
		End If
        If h_transfer.OrgElementId.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
		End If
        If h_transfer.OrgElementDepartmentId.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
		End If
        If h_transfer.OrgElementIdNew.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("OrgElementIdNew = {0}", db.BuildParameterName("OrgElementIdNew"))
		End If
        If h_transfer.OrgElementDepartmentIdNew.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("OrgElementDepartmentIdNew = {0}", db.BuildParameterName("OrgElementDepartmentIdNew"))
		End If
        ' Strings are included whenever they are not Nothing. An empty string overwrites the
        ' column with an empty string.
        If h_transfer.TransferRefNumber IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("TransferRefNumber = {0}", db.BuildParameterName("TransferRefNumber"))
		End If
        If h_transfer.RelievingDate.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("RelievingDate = {0}", db.BuildParameterName("RelievingDate"))
		End If
        If h_transfer.ProposedJoiningDate.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("ProposedJoiningDate = {0}", db.BuildParameterName("ProposedJoiningDate"))
		End If
        If h_transfer.JoiningDate.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("JoiningDate = {0}", db.BuildParameterName("JoiningDate"))
		End If
        If h_transfer.RelieveRefNumber IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("RelieveRefNumber = {0}", db.BuildParameterName("RelieveRefNumber"))
		End If
        If h_transfer.JoinRefNumber IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("JoinRefNumber = {0}", db.BuildParameterName("JoinRefNumber"))
		End If
        If h_transfer.RelievedBy.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("RelievedBy = {0}", db.BuildParameterName("RelievedBy"))
		End If
        If h_transfer.JoiningBy.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("JoiningBy = {0}", db.BuildParameterName("JoiningBy"))
		End If
        If h_transfer.TransferRemarks IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("TransferRemarks = {0}", db.BuildParameterName("TransferRemarks"))
		End If
        If h_transfer.RelievingRemarks IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("RelievingRemarks = {0}", db.BuildParameterName("RelievingRemarks"))
		End If
        If h_transfer.JoiningRemarks IsNot Nothing Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("JoiningRemarks = {0}", db.BuildParameterName("JoiningRemarks"))
		End If
        If h_transfer.CreatedBy.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
		End If
        If h_transfer.CreatedOn.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
		End If
        If h_transfer.LastModifiedBy.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
		End If
        If h_transfer.LastModifiedOn.HasValue Then
              If Not (String.IsNullOrEmpty(sqlCmd.ToString())) Then
                  sqlCmd.Append(", ")
              End If
              sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
		End If

		' Nothing to set means no statement is run and 0 is returned, the same count as an update
		' that matched no rows.
		If sqlCmd.Length = 0 Then
			Return 0
		End If

		' Without criteria, the row is chosen by the TransferOrderId parameter added further down.
		' With criteria, the text is appended after "where" exactly as given and supplies its own
		' condition.
		If String.IsNullOrEmpty(criteria) Then
			sqlCmd.AppendFormat("  where  TransferOrderId = {0}", db.BuildParameterName("TransferOrderId"))
        Else
			sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted only at this point because the emptiness tests
        ' above depend on the builder holding just the assignments. Adding the prefix first would
        ' give the first field a stray comma.
        sqlCmd.Insert(0, "update h_Transfer set ")
		cmd = db.GetSqlStringCommand(sqlCmd.ToString())
	    
        ' Parameters are added under exactly the same conditions as the SET text above. If the two
        ' ever differ, the command either references a parameter that was never added or carries
        ' one it never uses.
        If h_transfer.TransferTypeId.HasValue Then
            ' Int32.MinValue acts as an explicit clear. For example, TransferTypeId =
            ' Int32.MinValue produces "TransferTypeId = <param>" in SET with the parameter sent as
            ' DBNull, so the column becomes NULL.
            If h_transfer.TransferTypeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TransferTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TransferTypeId"), DbType.Int32, h_transfer.TransferTypeId)
            End If
        End If
        If h_transfer.RelieveTypeId.HasValue Then
            If h_transfer.RelieveTypeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RelieveTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RelieveTypeId"), DbType.Int32, h_transfer.RelieveTypeId)
            End If
        End If
        If h_transfer.JointTypeId.HasValue Then
            If h_transfer.JointTypeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("JointTypeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("JointTypeId"), DbType.Int32, h_transfer.JointTypeId)
            End If
        End If
        If h_transfer.EmployeeId.HasValue Then
            If h_transfer.EmployeeId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_transfer.EmployeeId)
            End If
        End If
        ' For example, a model with only TransferTypeId = 5 and JoiningDate = DateTime.MinValue,
        ' and no criteria, yields "update h_Transfer set TransferTypeId = <p1>, JoiningDate = <p2>
        ' where  TransferOrderId = <p3>". In that statement JoiningDate is NULL.
        If h_transfer.EffectiveDate.HasValue Then
            If h_transfer.EffectiveDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("EffectiveDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("EffectiveDate"), DbType.DateTime, h_transfer.EffectiveDate)
            End If
        End If
        If h_transfer.PresentAppointmentDate.HasValue Then
            If h_transfer.PresentAppointmentDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentDate"), DbType.DateTime, h_transfer.PresentAppointmentDate)
            End If
        End If
        If h_transfer.OrgElementId.HasValue Then
            If h_transfer.OrgElementId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, h_transfer.OrgElementId)
            End If
        End If
        If h_transfer.OrgElementDepartmentId.HasValue Then
            If h_transfer.OrgElementDepartmentId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, h_transfer.OrgElementDepartmentId)
            End If
        End If
        If h_transfer.OrgElementIdNew.HasValue Then
            If h_transfer.OrgElementIdNew.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementIdNew"), DbType.Int32, h_transfer.OrgElementIdNew)
            End If
        End If
        If h_transfer.OrgElementDepartmentIdNew.HasValue Then
            If h_transfer.OrgElementDepartmentIdNew.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentIdNew"), DbType.Int32, h_transfer.OrgElementDepartmentIdNew)
            End If
        End If
        ' String fields have no sentinel check, so the value is passed through as is.
        If h_transfer.TransferRefNumber IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("TransferRefNumber"), DbType.String, h_transfer.TransferRefNumber)
        End If
        If h_transfer.RelievingDate.HasValue Then
            If h_transfer.RelievingDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RelievingDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RelievingDate"), DbType.DateTime, h_transfer.RelievingDate)
            End If
        End If
        If h_transfer.ProposedJoiningDate.HasValue Then
            If h_transfer.ProposedJoiningDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("ProposedJoiningDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ProposedJoiningDate"), DbType.DateTime, h_transfer.ProposedJoiningDate)
            End If
        End If
        If h_transfer.JoiningDate.HasValue Then
            If h_transfer.JoiningDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("JoiningDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("JoiningDate"), DbType.DateTime, h_transfer.JoiningDate)
            End If
        End If
        If h_transfer.RelieveRefNumber IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("RelieveRefNumber"), DbType.String, h_transfer.RelieveRefNumber)
        End If
        If h_transfer.JoinRefNumber IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("JoinRefNumber"), DbType.String, h_transfer.JoinRefNumber)
        End If
        If h_transfer.RelievedBy.HasValue Then
            If h_transfer.RelievedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RelievedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RelievedBy"), DbType.Int32, h_transfer.RelievedBy)
            End If
        End If
        If h_transfer.JoiningBy.HasValue Then
            If h_transfer.JoiningBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("JoiningBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("JoiningBy"), DbType.Int32, h_transfer.JoiningBy)
            End If
        End If
        If h_transfer.TransferRemarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("TransferRemarks"), DbType.String, h_transfer.TransferRemarks)
        End If
        If h_transfer.RelievingRemarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("RelievingRemarks"), DbType.String, h_transfer.RelievingRemarks)
        End If
        If h_transfer.JoiningRemarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("JoiningRemarks"), DbType.String, h_transfer.JoiningRemarks)
        End If
        If h_transfer.CreatedBy.HasValue Then
            If h_transfer.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_transfer.CreatedBy)
            End If
        End If
        If h_transfer.CreatedOn.HasValue Then
            If h_transfer.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_transfer.CreatedOn)
            End If
        End If
        If h_transfer.LastModifiedBy.HasValue Then
            If h_transfer.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_transfer.LastModifiedBy)
            End If
        End If
        If h_transfer.LastModifiedOn.HasValue Then
            If h_transfer.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_transfer.LastModifiedOn)
            End If
        End If

        ' The key parameter is added only when the WHERE text refers to it, which is the case with
        ' no criteria.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("TransferOrderId"), DbType.Int32, h_transfer.TransferOrderId)
        End If

        Try
			If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected row count, and that count becomes the
                ' result of every Update overload.
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
		Catch ex As Exception
            Throw (ex)
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Delete Overloads"
	''' <summary>
	''' Delete overloads that take a model remove the row whose TransferOrderId matches the model.
	''' The key from the model is the only field used.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal h_transfer As h_Transfer) As Integer
		Return Delete(h_transfer, Nothing, Nothing, String.Empty)
    End Function
	Public Overloads Shared Function Delete(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction) As Integer
		Return Delete(h_transfer, Nothing, transaction, String.Empty)
    End Function
	Public Overloads Shared Function Delete(ByVal h_transfer As h_Transfer, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
		Return Delete(h_transfer, Nothing, transaction, connectionStringName)
    End Function
	''' <summary>
	''' Overloads that take only criteria pass a model of Nothing. The criteria must be non-empty,
	''' because an empty one falls back to reading TransferOrderId from that Nothing model.
	''' </summary>
	Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
		Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
		Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
	Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
	    Return Delete(Nothing, criteria, transaction, String.Empty)
	End Function
    ''' <summary>
    ''' Builds "delete from h_Transfer" with either a key match or the caller's criteria text and
    ''' returns the number of rows removed. With criteria, every matching row is deleted.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal h_transfer As h_Transfer, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        ' Execute the command inside a try/catch block
        Dim sqlCmd As StringBuilder = New StringBuilder()
        sqlCmd.AppendFormat("delete from h_Transfer")
        ' The key form uses a parameter. The criteria form appends the caller's text unchanged
        ' after "where".
        If String.IsNullOrEmpty(criteria) Then
            sqlCmd.AppendFormat(" where TransferOrderId =  {0}", db.BuildParameterName("TransferOrderId"))
        Else
            sqlCmd.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlCmd.ToString())

        ' The key parameter is added only for the key form, mirroring the WHERE choice above. In
        ' that form h_transfer must not be Nothing.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("TransferOrderId"), DbType.Int32, h_transfer.TransferOrderId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' With a transaction, the connection is left open for the caller to commit or roll
            ' back.
            If transaction Is Nothing Then
                If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Overloads"
    ''' <summary>
    ''' Reads every column of h_Transfer, filtered by optional raw criteria text, and maps each row
    ''' to a model through BuildList. No rows gives an empty list, not Nothing. The other Retrieve
    ''' overloads and RetrieveByKey all come through here.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_Transfer)
        Dim sqlCmd As String = "select * from h_Transfer"
        ' Criteria is appended after "where" as literal SQL, so it must be a complete, valid
        ' condition on h_Transfer columns.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCmd += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

    	Dim dataReader As DbDataReader = Nothing
		Try
			' The reader is cast to DbDataReader because BuildList takes that type.
			dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCmd), DbDataReader)
            ' BuildList consumes the whole reader before Finally runs, so the list is complete
            ' before the reader is closed.
            Return BuildList(dataReader)
		Catch ex As Exception
            Throw (ex)
        Finally
            ' The reader is closed in Finally so it is released even when BuildList throws partway
            ' through. The null test covers ExecuteReader failing before any reader exists.
            If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function
	''' <summary>
	''' With no criteria, every row of the table is returned.
	''' </summary>
	Public Overloads Shared Function Retrieve() As List(Of h_Transfer)
	    Retrieve = Retrieve(String.Empty, String.Empty)
	End Function
	Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of h_Transfer)
	    Retrieve = Retrieve(criteria, String.Empty)
	End Function
#End Region

#Region "RetrieveByKey Overloads"
	''' <summary>
	''' Formats the integer key straight into the criteria. For example, 42 becomes "TransferOrderId
	''' = 42", and the query is "select * from h_Transfer where TransferOrderId = 42".
	''' </summary>
	Public Overloads Shared Function RetrieveByKey( ByVal transferorderid As Int32 , ByVal connectionStringName As String) As h_Transfer
		Dim alist As List(Of h_Transfer) = Retrieve(String.Format("TransferOrderId = {0}", transferorderid), connectionStringName)
		' No match returns Nothing. If several rows matched, only the first one read would be
		' returned.
		If alist.Count = 0 Then
			Return Nothing
		Else
			Return alist(0)
		End If
	End Function 

	Public Overloads Shared Function RetrieveByKey( ByVal transferorderid As Int32 ) As h_Transfer
		Return RetrieveByKey( transferorderid, String.Empty)
	End Function 
#End Region

#Region "BuildList and BuildModel"
	''' <summary>
	''' Turns each row of an open reader into a new h_Transfer and stops when Read returns False.
	''' Every column read here must be present in the result set, which select * provides. A renamed
	''' or dropped column makes the name lookup throw.
	''' </summary>
	Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_Transfer)
		Dim alist As New List(Of h_Transfer)
		Dim h_transfer As h_Transfer
		While dataReader.Read()
			h_transfer = New h_Transfer()		
			' A NULL column leaves the property at whatever a new h_Transfer holds. Only non-NULL
			' values are converted with CInt, CDate or CStr and assigned.
			If Not IsDBNull(dataReader("TransferOrderId")) Then 
				h_transfer.TransferOrderId = CInt(dataReader("TransferOrderId")) 
			End If
			If Not IsDBNull(dataReader("TransferTypeId")) Then 
				h_transfer.TransferTypeId = CInt(dataReader("TransferTypeId")) 
			End If
			If Not IsDBNull(dataReader("RelieveTypeId")) Then 
				h_transfer.RelieveTypeId = CInt(dataReader("RelieveTypeId")) 
			End If
			If Not IsDBNull(dataReader("JointTypeId")) Then 
				h_transfer.JointTypeId = CInt(dataReader("JointTypeId")) 
			End If
			If Not IsDBNull(dataReader("EmployeeId")) Then 
				h_transfer.EmployeeId = CInt(dataReader("EmployeeId")) 
			End If
			If Not IsDBNull(dataReader("EffectiveDate")) Then 
				h_transfer.EffectiveDate = CDate(dataReader("EffectiveDate")) 
			End If
			If Not IsDBNull(dataReader("PresentAppointmentDate")) Then 
				h_transfer.PresentAppointmentDate = CDate(dataReader("PresentAppointmentDate")) 
			End If
			If Not IsDBNull(dataReader("OrgElementId")) Then 
				h_transfer.OrgElementId = CInt(dataReader("OrgElementId")) 
			End If
			If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then 
				h_transfer.OrgElementDepartmentId = CInt(dataReader("OrgElementDepartmentId")) 
			End If
			If Not IsDBNull(dataReader("OrgElementIdNew")) Then 
				h_transfer.OrgElementIdNew = CInt(dataReader("OrgElementIdNew")) 
			End If
			If Not IsDBNull(dataReader("OrgElementDepartmentIdNew")) Then 
				h_transfer.OrgElementDepartmentIdNew = CInt(dataReader("OrgElementDepartmentIdNew")) 
			End If
			If Not IsDBNull(dataReader("TransferRefNumber")) Then 
				h_transfer.TransferRefNumber = CStr(dataReader("TransferRefNumber")) 
			End If
			If Not IsDBNull(dataReader("RelievingDate")) Then 
				h_transfer.RelievingDate = CDate(dataReader("RelievingDate")) 
			End If
			If Not IsDBNull(dataReader("ProposedJoiningDate")) Then 
				h_transfer.ProposedJoiningDate = CDate(dataReader("ProposedJoiningDate")) 
			End If
			If Not IsDBNull(dataReader("JoiningDate")) Then 
				h_transfer.JoiningDate = CDate(dataReader("JoiningDate")) 
			End If
			If Not IsDBNull(dataReader("RelieveRefNumber")) Then 
				h_transfer.RelieveRefNumber = CStr(dataReader("RelieveRefNumber")) 
			End If
			If Not IsDBNull(dataReader("JoinRefNumber")) Then 
				h_transfer.JoinRefNumber = CStr(dataReader("JoinRefNumber")) 
			End If
			If Not IsDBNull(dataReader("RelievedBy")) Then 
				h_transfer.RelievedBy = CInt(dataReader("RelievedBy")) 
			End If
			If Not IsDBNull(dataReader("JoiningBy")) Then 
				h_transfer.JoiningBy = CInt(dataReader("JoiningBy")) 
			End If
			If Not IsDBNull(dataReader("TransferRemarks")) Then 
				h_transfer.TransferRemarks = CStr(dataReader("TransferRemarks")) 
			End If
			If Not IsDBNull(dataReader("RelievingRemarks")) Then 
				h_transfer.RelievingRemarks = CStr(dataReader("RelievingRemarks")) 
			End If
			If Not IsDBNull(dataReader("JoiningRemarks")) Then 
				h_transfer.JoiningRemarks = CStr(dataReader("JoiningRemarks")) 
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then 
				h_transfer.CreatedBy = CInt(dataReader("CreatedBy")) 
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then 
				h_transfer.CreatedOn = CDate(dataReader("CreatedOn")) 
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then 
				h_transfer.LastModifiedBy = CInt(dataReader("LastModifiedBy")) 
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then 
				h_transfer.LastModifiedOn = CDate(dataReader("LastModifiedOn")) 
			End If
			' A fresh model is created for each row before it is added, so list entries never
			' share one object.
			alist.Add(h_transfer)
		End While
		Return alist
	End Function 

	''' <summary>
	''' Converts DataTable rows to h_Transfer models by matching each public property to a column of
	''' the same name. Unlike BuildList, an empty table returns Nothing instead of an empty list.
	''' </summary>
	Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_Transfer)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
		Dim aList As New List(Of h_Transfer)
		Dim model As New h_Transfer()
		' The property list is read once from a throwaway model and reused for every row. A fresh
		' model is created per row below.
		Dim propertylist As PropertyInfo() = model.[GetType]().GetProperties()
		Dim dr As DataRow
		For i As Integer = 0 To dt.Rows.Count - 1
			dr = dt.Rows(i)

			model = New h_Transfer()
			' Every public property of h_Transfer must have a same-named column in dt, or the
			' lookup by name throws. Columns with no matching property are ignored.
			For Each pinfo As PropertyInfo In propertylist
				' Assigning values from table to class object
				If dr(pinfo.Name) Is DBNull.Value Then
					pinfo.SetValue(model, Nothing, Nothing)
				Else
					' The cell value is assigned as is, with no conversion. Each column's type
					' must therefore be assignable to its property's type, otherwise SetValue
					' throws.
					pinfo.SetValue(model, dr(pinfo.Name), Nothing)
				End If
			Next
			aList.Add(model)
		Next
		model = Nothing
		propertylist = Nothing
		Return aList

	End Function 

	''' <summary>
	''' Builds a DataTable with one column per public property of the items and one row per item. An
	''' empty list returns Nothing.
	''' </summary>
	Public Overloads Shared Function ToDataTable(ByVal h_transferList As List(Of h_Transfer)) As DataTable
		If h_transferList.Count = 0 Then
			Return Nothing
		End If

		' Columns come from the runtime type of the first item, so every item in the list is
		' expected to expose the same properties.
		Dim propertylist As PropertyInfo() = h_transferList(0).[GetType]().GetProperties()

		Dim dt As New DataTable()
		Dim i As Integer = 0
		While i < propertylist.Length
			Dim pinfo As PropertyInfo = propertylist(i)
			' A DataColumn cannot be typed as Nullable(Of T), so generic property types are
			' unwrapped to their type argument. For example, "System.Nullable`1[System.Int32]" is
			' cut from "[" to "[System.Int32]", and removing the brackets leaves "System.Int32".
			If pinfo.PropertyType.IsGenericType Then
				' Type.GetType is called with throwOnError False and ignoreCase True, so an
				' unresolved name returns Nothing instead of throwing.
				dt.Columns.Add(New DataColumn(pinfo.Name, Type.[GetType](pinfo.PropertyType.ToString().Substring(pinfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
				dt.Columns.Add(New DataColumn(pinfo.Name, pinfo.PropertyType))
			End If
			i += 1
		End While
		Dim dr As DataRow
		Dim m_transfer As h_Transfer
		i = 0
		Do While i < h_transferList.Count
			m_transfer = h_transferList(i)
			dr = dt.NewRow()
			' Nothing and a Nullable without a value both read back as Nothing and are stored as
			' DBNull. Every other value goes into the matching column unchanged.
			For Each pinfo As PropertyInfo In propertylist
				If pinfo.GetValue(m_transfer, Nothing) Is Nothing Then
					dr(pinfo.Name) = DBNull.Value
				Else
					dr(pinfo.Name) = pinfo.GetValue(m_transfer, Nothing)
				End If
			Next
			' Each row is added only after all of its cells are filled, so the rows keep the same
			' order as the list.
			dt.Rows.Add(dr)
			i += 1
		Loop
		dr = Nothing
		propertylist = Nothing
		Return dt

	End Function 

#End Region

End Class
End Namespace
