Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Common.DataAccessComponent
Imports Pelravia.Bank.Model
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Reflection


Namespace DataAccessLayer
	Public Class oss_alm_GroupDalc

#Region "Insert Overloads Method"
		''' <summary>
		''' Overloads in this region fill in defaults and forward to the full Insert. They pass
		''' Nothing for the transaction, String.Empty to use the configured connection string, and a
		''' throwaway local when the caller does not need the new GroupId back.
		''' </summary>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group)
			Dim returnValue As Integer = 0
			Insert(oss_alm_group, Nothing, String.Empty, returnValue)
		End Sub

		''' <summary>
		''' A named connection string selects that entry from configuration in place of
		''' ConfigManager.ConnectionStringName.
		''' </summary>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal connectionStringName As String)
			Dim returnValue As Integer = 0
			Insert(oss_alm_group, Nothing, connectionStringName, returnValue)
		End Sub

		''' <summary>
		''' Pass an Integer variable as GroupId to receive the identity value the database assigned
		''' to the new row.
		''' </summary>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByRef GroupId As Integer)
			Insert(oss_alm_group, Nothing, String.Empty, GroupId)
		End Sub

		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal connectionStringName As String, ByRef GroupId As Integer)
			Insert(oss_alm_group, Nothing, connectionStringName, GroupId)
		End Sub

		''' <summary>
		''' With a transaction, the insert runs on the transaction's connection, and that connection
		''' stays open so the caller can commit or roll back.
		''' </summary>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction, ByRef GroupId As Integer)
			Insert(oss_alm_group, transaction, String.Empty, GroupId)
		End Sub

		''' <summary>
		''' Both a transaction and a connection string can be given; the transaction carries the
		''' connection that is used, while the string still picks the Database object.
		''' </summary>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim returnValue As Integer = 0
			Insert(oss_alm_group, transaction, connectionStringName, returnValue)
		End Sub

		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction)
			Dim returnValue As Integer = 0
			Insert(oss_alm_group, transaction, String.Empty, returnValue)
		End Sub
#End Region

        ''' <summary>
		''' Inserts a oss_alm_Group object in the database.
		''' </summary>
		''' <param name="oss_alm_group">The oss_alm_Group object to be inserted in the database.</param>
		Public Shared Sub Insert(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef GroupId As Integer)

            ' An empty or Nothing connectionStringName falls back to
            ' ConfigManager.ConnectionStringName; otherwise the named entry is used. Update,
            ' Delete and Retrieve apply the same rule.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim paramValue As Object

			' Builds one batch of two statements: the insert, then select scope_identity().
			' ExecuteScalar therefore returns the identity value generated by this insert in the
			' same scope. GroupId is not in the column list, because the database assigns it.
			Dim sqlCmd As New StringBuilder
			sqlCmd.Append("insert into oss_alm_Group(")

			sqlCmd.Append("[GroupCode], [GroupName], [Remarks], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

			sqlCmd.Append(") values( ")

			' BuildParameterName adds the provider's parameter prefix, so for SQL Server
			' "GroupCode" becomes "@GroupCode". The same call is used again when the parameter is
			' added, so the marker in the text and the parameter name match.
			sqlCmd.AppendFormat("{0}", db.BuildParameterName("GroupCode"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("GroupName"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCmd.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            sqlCmd.Append(")")
            sqlCmd.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sqlCmd.ToString())

			' Every column gets a parameter. A Nothing property is sent as DBNull.Value, so the
			' column is stored as NULL rather than left out of the insert.
			If oss_alm_group.GroupCode IsNot Nothing Then
                paramValue = oss_alm_group.GroupCode
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("GroupCode"), DbType.String, paramValue)

			If oss_alm_group.GroupName IsNot Nothing Then
				paramValue = oss_alm_group.GroupName
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("GroupName"), DbType.String, paramValue)

			If oss_alm_group.Remarks IsNot Nothing Then
				paramValue = oss_alm_group.Remarks
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, paramValue)

			If oss_alm_group.CreatedBy IsNot Nothing Then
				paramValue = oss_alm_group.CreatedBy
			Else
				paramValue = DBNull.Value
			End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

            ' DateTime.MinValue counts as "no date" here and is stored as NULL, the same as
            ' Nothing; LastModifiedOn follows the same rule.
            If oss_alm_group.CreatedOn IsNot Nothing AndAlso oss_alm_group.CreatedOn.Value <> DateTime.MinValue Then
                paramValue = oss_alm_group.CreatedOn
            Else
                paramValue = DBNull.Value
            End If

            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

			If oss_alm_group.LastModifiedBy IsNot Nothing Then
				paramValue = oss_alm_group.LastModifiedBy
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

			If oss_alm_group.LastModifiedOn IsNot Nothing AndAlso oss_alm_group.LastModifiedOn.Value <> DateTime.MinValue Then
				paramValue = oss_alm_group.LastModifiedOn
			Else
				paramValue = DBNull.Value
			End If

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


			' CInt converts the scalar returned by scope_identity() to Integer. If execution
			' throws, the exception propagates and the caller's GroupId variable keeps the value
			' it had.
			Try
				If transaction Is Nothing Then
                    GroupId = CInt(db.ExecuteScalar(cmd))
				Else
                    GroupId = CInt(db.ExecuteScalar(cmd, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when no transaction was passed. A transaction's
				' connection belongs to the caller, who still has to commit or roll back on it.
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()

						End If
					End If
				End If
			End Try
		End Sub
#Region "Update Overloads Method"
		''' <summary>
		''' Update overloads default as follows: Nothing criteria matches the row by the object's
		''' GroupId; a Nothing transaction means a standalone command; String.Empty selects the
		''' configured connection string. Each returns the affected-row count from the full Update.
		''' </summary>
		Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group) As Integer
			Dim returnValue As Integer = Update(oss_alm_group, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		''' <summary>
		''' The transaction's connection is used, and it is left open afterwards for the caller.
		''' </summary>
		Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Update(oss_alm_group, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction, _
		ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Update(oss_alm_group, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

        ''' <summary>
        ''' With criteria, that text replaces the GroupId match and is placed after "where"
        ''' verbatim, so every row it matches receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal criteria As String) As Integer
            Dim returnValue As Integer = Update(oss_alm_group, criteria, Nothing, String.Empty)
            Return returnValue
        End Function

        Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal criteria As String, _
        ByVal connectionStringName As String) As Integer
            Dim returnValue As Integer = Update(oss_alm_group, criteria, Nothing, connectionStringName)
            Return returnValue
        End Function

        ''' <summary>
        ''' Combines caller criteria with a caller transaction; the object's GroupId is not read on
        ''' this path.
        ''' </summary>
        Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim returnValue As Integer = Update(oss_alm_group, criteria, transaction, String.Empty)
            Return returnValue
        End Function
#End Region

        ''' <summary>
		''' Updates values of a oss_alm_Group object in the database.
		''' </summary>
        ''' <param name="oss_alm_group">The oss_alm_Group object to be updated.</param>
        Public Shared Function Update(ByVal oss_alm_group As oss_alm_Group, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
         
            ' The SET list is built in one pass and the parameters are added in a second pass;
            ' both passes use the same Nothing checks.
            Dim sqlCmd As New StringBuilder()

            ' Only properties that are not Nothing become SET clauses, so a Nothing property
            ' leaves its column unchanged. A comma is added only when the builder already holds a
            ' clause. Example: with only GroupName and Remarks set, the builder holds "GroupName =
            ' @GroupName, Remarks = @Remarks".
            If oss_alm_group.GroupCode IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("GroupCode = {0}", db.BuildParameterName("GroupCode"))
            End If

            If oss_alm_group.GroupName IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("GroupName = {0}", db.BuildParameterName("GroupName"))
            End If

            If oss_alm_group.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If

            If oss_alm_group.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If oss_alm_group.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If oss_alm_group.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If oss_alm_group.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
                    sqlCmd.Append(", ")
                End If
                sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When no property is set there is nothing to update, so the method returns 0 without
            ' executing any command.
            If sqlCmd.Length = 0 Then
                Return 0
            End If

            ' Continuing the example, the text becomes "GroupName = @GroupName, Remarks = @Remarks
            ' where  GroupId = @GroupId", and then gets "update oss_alm_Group set " inserted at
            ' position 0.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat("  where  GroupId = {0}", db.BuildParameterName("GroupId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            sqlCmd.Insert(0, "update oss_alm_Group set ")
            Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCmd.ToString())

            ' Parameters are added under the same conditions as the SET clauses, so each marker in
            ' the text gets exactly one parameter. Change both passes together when adding or
            ' removing a column.
            If oss_alm_group.GroupCode IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupCode"), DbType.String, oss_alm_group.GroupCode)
            End If

            If oss_alm_group.GroupName IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupName"), DbType.String, oss_alm_group.GroupName)
            End If

            If oss_alm_group.Remarks IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("Remarks"), DbType.String, oss_alm_group.Remarks)
            End If

            ' Integer.MinValue for CreatedBy and LastModifiedBy, and DateTime.MinValue for the two
            ' dates, are written as NULL. Because Nothing means "leave unchanged", these sentinels
            ' are the only way Update can set these columns to NULL.
            If oss_alm_group.CreatedBy IsNot Nothing Then
                If oss_alm_group.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, oss_alm_group.CreatedBy)
                End If
            End If

            If oss_alm_group.CreatedOn IsNot Nothing Then
                If oss_alm_group.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, oss_alm_group.CreatedOn)
                End If
            End If

            If oss_alm_group.LastModifiedBy IsNot Nothing Then
                If oss_alm_group.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, oss_alm_group.LastModifiedBy)
                End If
            End If

            If oss_alm_group.LastModifiedOn IsNot Nothing Then
                If oss_alm_group.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oss_alm_group.LastModifiedOn)
                End If
            End If

            ' The GroupId parameter is added only when the where clause refers to it. With caller
            ' criteria no key parameter exists, so the criteria text must not contain parameter
            ' markers.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, oss_alm_group.GroupId)
            End If

			Try
				Dim result As Integer
				' The result is the affected-row count from ExecuteNonQuery; 0 means no row
				' matched.
				If transaction Is Nothing Then
					result = db.ExecuteNonQuery(cmd)
				
				Else
					result = db.ExecuteNonQuery(cmd, transaction)
				End If

				Return result
			Catch ex As Exception
				
				Throw ex
			Finally
				If transaction Is Nothing Then
					If cmd.Connection IsNot Nothing Then
						If cmd.Connection.State = ConnectionState.Open Then
							cmd.Connection.Close()

						End If
					End If
				End If

			End Try
		End Function

		#Region "Delete Overloads Method"
		''' <summary>
		''' Delete overloads that take an object match the row by its GroupId. Those that take
		''' criteria pass Nothing for the object and delete every row the criteria matches.
		''' </summary>
		Public Shared Function Delete(ByVal oss_alm_group As oss_alm_Group) As Integer
			Dim returnValue As Integer = Delete(oss_alm_group, Nothing, Nothing, String.Empty)
			Return returnValue
		End Function

		Public Shared Function Delete(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(oss_alm_group, Nothing, transaction, String.Empty)
			Return returnValue
		End Function

		Public Shared Function Delete(ByVal oss_alm_group As oss_alm_Group, ByVal transaction As DbTransaction, _
		ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(oss_alm_group, Nothing, transaction, connectionStringName)
			Return returnValue
		End Function

		''' <summary>
		''' Example: criteria "GroupCode = 'X'" runs "delete from oss_alm_Group where GroupCode =
		''' 'X'".
		''' </summary>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
			Return returnValue
		End Function

		Public Shared Function Delete(ByVal criteria As String, _
		ByVal connectionStringName As String) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
			Return returnValue
		End Function

		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Dim returnValue As Integer = Delete(Nothing, criteria, transaction, String.Empty)
			Return returnValue
		End Function
		#End Region

		''' <summary>
		''' Deletes a oss_alm_Group object from the database.
		''' </summary>
		''' <param name="oss_alm_group">The oss_alm_Group object to be deleted.</param>
		Public Shared Function Delete(ByVal oss_alm_group As oss_alm_Group,ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

            Dim sqlCmd As New StringBuilder()
            sqlCmd.AppendFormat("delete from oss_alm_Group")

            ' With empty criteria, only the row whose GroupId equals the object's GroupId is
            ' deleted, so the object must not be Nothing in that case. Non-empty criteria is
            ' appended verbatim and the object is never read.
            If String.IsNullOrEmpty(criteria) Then
                sqlCmd.AppendFormat(" where GroupId =  {0}", db.BuildParameterName("GroupId"))
            Else
                sqlCmd.AppendFormat(" where {0}", criteria)
            End If

            Dim cmd As DbCommand = db.GetSqlStringCommand(sqlCmd.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("GroupId"), DbType.Int32, oss_alm_group.GroupId)
            End If

            Try
                Dim result As Integer
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If

                Return result
            Catch ex As Exception

                Throw ex
            Finally
                ' As in Insert and Update, the connection is closed only when it is not owned by a
                ' caller's transaction.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()

                        End If
                    End If
                End If

            End Try
        End Function

#Region "Retrieval Overloads Method"

         ''' <summary>
         ''' With no criteria, every row of the table is returned.
         ''' </summary>
         Public Shared Function Retrieve() As List(Of oss_alm_Group)
            Dim returnValue As List(Of oss_alm_Group) = Retrieve(String.Empty, String.Empty)
            Return returnValue
        End Function

        ''' <summary>
        ''' The criteria is appended after "where" as given, using the configured connection string.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of oss_alm_Group)
            Dim returnValue As List(Of oss_alm_Group) = Retrieve(criteria, String.Empty)
            Return returnValue
        End Function

#End Region
#Region "Retrieval Method By Reader"
        ''' <summary>
        ''' Example: criteria "GroupName = 'A'" gives "select * from oss_alm_Group where GroupName =
        ''' 'A'". Empty criteria adds no where clause at all.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of oss_alm_Group)
            Dim sql As String = "select * from oss_alm_Group"

            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " & criteria
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
           
            Try
                ' BuildList reads the whole reader into a list before the Finally block closes the
                ' reader, so the returned list does not depend on an open reader.
                dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
                 Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function
#End Region

#Region "Select Method By Key Members"
        ''' <summary>
        ''' Looks up the row with the given key through the configured connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal groupid As Integer) As oss_alm_Group
            Return RetrieveByKey(groupid, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal groupid As Integer, ByVal connectionStringName As String) As oss_alm_Group
			
            ' Example: groupid 7 gives the criteria "GroupId = 7", which Retrieve runs as "select
            ' * from oss_alm_Group where GroupId = 7". The method returns Nothing when no row
            ' matches and otherwise the first object in the list.
            Dim objList As List(Of oss_alm_Group) = Retrieve(String.Format("GroupId = {0}", groupid), connectionStringName)
			
            If objList.Count = 0 Then
                Return Nothing
            End If

			Return objList(0)
		End Function
#End Region


        ''' <summary>
		''' BuildList reads the rows of a data reader and returns
		''' a List of oss_alm_Group objects.
		''' </summary>
		''' <remarks>This is a private method called by the 
		''' Select methods of this class.</remarks>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of oss_alm_Group)

            ' Each row becomes one new object. Columns are read by name, so the result set must
            ' contain all eight columns named below or Item throws. A DBNull column is skipped,
            ' which leaves that property at whatever a new oss_alm_Group holds.
            Dim objList As New List(Of oss_alm_Group)
            While dataReader.Read()
                Dim obj As New oss_alm_Group()
                If Not IsDBNull(dataReader.Item("GroupId")) Then
                    obj.GroupId = CInt(dataReader.Item("GroupId"))
                End If

                If Not IsDBNull(dataReader.Item("GroupCode")) Then
                    obj.GroupCode = CStr(dataReader.Item("GroupCode"))
                End If

                If Not IsDBNull(dataReader.Item("GroupName")) Then
                    obj.GroupName = CStr(dataReader.Item("GroupName"))
                End If

                If Not IsDBNull(dataReader.Item("Remarks")) Then
                    obj.Remarks = CStr(dataReader.Item("Remarks"))
                End If

                If Not IsDBNull(dataReader.Item("CreatedBy")) Then
                    obj.CreatedBy = CInt(dataReader.Item("CreatedBy"))
                End If

                If Not IsDBNull(dataReader.Item("CreatedOn")) Then
                    ' CDate, CInt and CStr convert each non-null column value to the property's
                    ' type; a value that cannot be converted throws, and the error reaches
                    ' Retrieve's caller.
                    obj.CreatedOn = CDate(dataReader.Item("CreatedOn"))
                End If

                If Not IsDBNull(dataReader.Item("LastModifiedBy")) Then
                    obj.LastModifiedBy = CInt(dataReader.Item("LastModifiedBy"))
                End If

                If Not IsDBNull(dataReader.Item("LastModifiedOn")) Then
                    obj.LastModifiedOn = CDate(dataReader.Item("LastModifiedOn"))
                End If

                objList.Add(obj)
            End While

            Return objList
        End Function
		''' <summary>
        ''' Converts the rows of a DataTable to a List of oss_alm_Group objects
		''' </summary>
		''' <returns>List of oss_alm_Group objects</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of oss_alm_Group)

            ' An empty table returns Nothing rather than an empty list, so callers must check for
            ' Nothing before using Count.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim objList As New List(Of oss_alm_Group)()
            Dim row As DataRow
            Dim obj As New oss_alm_Group()

            ' Properties are read once from a throwaway instance and reused for every row. Each
            ' public property of oss_alm_Group needs a same-named column in dt, or the row indexer
            ' throws.
            Dim properties As PropertyInfo() = obj.[GetType]().GetProperties()

            For rowNumber As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(rowNumber)
                obj = New oss_alm_Group()

                For Each objPropertyInfo As PropertyInfo In properties

                    ' DBNull becomes Nothing. Any other value is assigned as it is, so each
                    ' column's type must be assignable to the matching property's type.
                    If row(objPropertyInfo.Name) Is DBNull.Value Then
                        objPropertyInfo.SetValue(obj, Nothing, Nothing)
                    Else
                        objPropertyInfo.SetValue(obj, row(objPropertyInfo.Name), Nothing)
                    End If

                Next
                objList.Add(obj)

            Next
            obj = Nothing
            properties = Nothing

            Return objList
        End Function

        ''' <summary>
        ''' Builds the DataTable structure with defined Columns that matches to the Properties of Class oss_alm_Group.
        ''' </summary>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal oss_alm_groupList As List(Of oss_alm_Group)) As DataTable

            ' An empty list returns Nothing. Otherwise the columns come from the runtime type of
            ' the first element, in the order GetProperties returns them.
            If oss_alm_groupList.Count = 0 Then
                Return Nothing
            End If
            Dim row As DataRow
            Dim obj As oss_alm_Group

            Dim properties As PropertyInfo() = oss_alm_groupList(0).[GetType]().GetProperties()

            Dim dt As New DataTable()
            Dim objPropertyCount As Integer = 0
            While objPropertyCount < properties.Length
                Dim objPropertyInfo As PropertyInfo = properties(objPropertyCount)

                ' For a generic property type such as Nullable(Of Integer), ToString gives
                ' "System.Nullable`1[System.Int32]". The text from "[" onward, with the brackets
                ' removed, is "System.Int32", which Type.GetType resolves without throwing and
                ' ignoring case. The column therefore holds the underlying type.
                If objPropertyInfo.PropertyType.IsGenericType Then

                    dt.Columns.Add(New DataColumn(objPropertyInfo.Name, Type.[GetType](objPropertyInfo.PropertyType.ToString().Substring(objPropertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(objPropertyInfo.Name, objPropertyInfo.PropertyType))

                End If
                objPropertyCount += 1
            End While


            ' The counter is reused here as the row index into the list.
            objPropertyCount = 0
            While objPropertyCount < oss_alm_groupList.Count
                obj = oss_alm_groupList(objPropertyCount)
                row = dt.NewRow()
                For Each objPropertyInfo As PropertyInfo In properties
                    ' A Nothing property value becomes DBNull.Value, the DataTable's null marker;
                    ' other values are copied into the row unchanged.
                    If objPropertyInfo.GetValue(obj, Nothing) Is Nothing Then
                        row(objPropertyInfo.Name) = DBNull.Value
                    Else

                        row(objPropertyInfo.Name) = objPropertyInfo.GetValue(obj, Nothing)
                    End If

                Next
                dt.Rows.Add(row)
                objPropertyCount += 1
            End While
            row = Nothing
            properties = Nothing

            Return dt
        End Function

		

	End Class
End Namespace
