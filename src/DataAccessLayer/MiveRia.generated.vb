' Maps the a_UserInModule table to a_UserInModule objects through shared insert, update, delete
' and retrieve methods, and converts lists of these objects to and from DataTables. Each group of
' thin overloads fills in defaults and forwards to one full method. That method picks the database
' by the given connection string name, or by ConfigManager.ConnectionStringName when the name is
' empty. SQL text is built in a StringBuilder with provider-named parameters for values, while any
' criteria string is appended verbatim as the WHERE clause. Reads go through Retrieve, which hands
' its reader to BuildList, and RetrieveByKey builds a key criterion for Retrieve.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Linq
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer

''' <summary>
''' The class holds no state and every member is Shared. Each call creates its own Database from the
''' factory, so separate calls share a connection only through a transaction the caller passes in.
''' </summary>
Public Class a_UserInModuleDalc
#Region "Insert Methods"

    ''' <summary>
    ''' Simplest overload: no transaction and the default connection. Because the id argument is
    ''' Nothing, the identity the full overload reads back is not returned to this caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule)
        Insert(a_userinmodule, Nothing, String.Empty, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal connectionStringName As String)
        Insert(a_userinmodule, Nothing, connectionStringName, Nothing)
    End Sub

    ''' <summary>
    ''' The caller's variable receives the new key because UserInModuleId is passed ByRef down to
    ''' the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByRef UserInModuleId As Decimal)
        Insert(a_userinmodule, Nothing, String.Empty, UserInModuleId)
    End Sub

    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal connectionStringName As String, ByRef UserInModuleId As Decimal)
        Insert(a_userinmodule, Nothing, connectionStringName, UserInModuleId)
    End Sub

    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction, ByRef UserInModuleId As Decimal)
        Insert(a_userinmodule, transaction, String.Empty, UserInModuleId)
    End Sub

    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(a_userinmodule, transaction, connectionStringName, Nothing)
    End Sub

    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction)
        Insert(a_userinmodule, transaction, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Writes every column except UserInModuleId, which the database supplies. The statement ends
    ''' with select scope_identity(), so one ExecuteScalar both inserts the row and returns its new
    ''' key.
    ''' </summary>
    Public Shared Sub Insert(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef UserInModuleId As Decimal)

        Dim db As Database

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; Update,
        ' Delete and Retrieve repeat the same choice.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim value As Object
        Dim str As New StringBuilder
        ' Under SQL Server parameter naming the text becomes insert into a_UserInModule([UserId],
        ' ..., [LastModifiedOn]) values( @UserId, @ModuleId, ..., @LastModifiedOn) select
        ' scope_identity(), so the column list and the placeholder list must stay in the same
        ' order.
        str.Append("insert into a_UserInModule(")
        str.Append("[UserId], [ModuleId], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        str.Append(") values( ")
        str.AppendFormat("{0}", db.BuildParameterName("UserId"))
        str.AppendFormat(", {0}", db.BuildParameterName("ModuleId"))
        str.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        str.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        str.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        str.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        str.Append(")")
        ' scope_identity() returns the identity created in this scope only, so an identity a
        ' trigger creates in another table is not picked up. It returns a numeric value, which is
        ' why the result is converted with CDec below.
        str.Append(" select scope_identity()")

        sqlCommand = db.GetSqlStringCommand(str.ToString())

        ' Insert sends Nothing as NULL. Of the MinValue markers, only DateTime.MinValue, which a
        ' datetime column cannot hold, is sent as NULL; the others are stored as they are.
        If (a_userinmodule.UserId IsNot Nothing) Then
            value = a_userinmodule.UserId
        Else
            value = DBNull.Value
        End If

        ' Each parameter name comes from BuildParameterName, so it matches the placeholder built
        ' above for the same column.
        db.AddInParameter(sqlCommand, db.BuildParameterName("UserId"), DbType.Decimal, value)

        If (a_userinmodule.ModuleId IsNot Nothing) Then
            value = a_userinmodule.ModuleId
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("ModuleId"), DbType.Int32, value)

        If (a_userinmodule.CreatedBy IsNot Nothing) Then
            value = a_userinmodule.CreatedBy
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

        If (a_userinmodule.CreatedOn IsNot Nothing AndAlso a_userinmodule.CreatedOn.Value <> DateTime.MinValue) Then
            value = a_userinmodule.CreatedOn
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

        If (a_userinmodule.LastModifyBy IsNot Nothing) Then
            value = a_userinmodule.LastModifyBy
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, value)

        If (a_userinmodule.LastModifiedOn IsNot Nothing AndAlso a_userinmodule.LastModifiedOn.Value <> DateTime.MinValue) Then
            value = a_userinmodule.LastModifiedOn
        Else
            value = DBNull.Value
        End If

        db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)
        ' Without a transaction the command runs on a connection the Database object manages. With
        ' one, the insert joins the caller's transaction, so a later rollback also removes the
        ' row.
        Try
            If (transaction Is Nothing) Then
                UserInModuleId = CDec(db.ExecuteScalar(sqlCommand))
            Else
                UserInModuleId = CDec(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally

            ' The explicit close is skipped inside a transaction because that connection belongs
            ' to the caller's transaction and must stay open until it commits or rolls back.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overloads without criteria target the single row whose UserInModuleId equals the entity's
    ''' key.
    ''' </summary>
    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule) As Integer

        Return Update(a_userinmodule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction) As Integer

        Return Update(a_userinmodule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Update(a_userinmodule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, every row the criteria matches receives the same assignments, and the
    ''' entity's UserInModuleId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal criteria As String) As Integer

        Return Update(a_userinmodule, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Return Update(a_userinmodule, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Return Update(a_userinmodule, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Only properties that are not Nothing appear in the SET list, so Nothing means the column is
    ''' left unchanged. To store NULL, a property must hold its type's MinValue, as the binding
    ''' below shows. The method returns ExecuteNonQuery's affected-row count, or 0 without running a
    ''' statement.
    ''' </summary>
    Public Shared Function Update(ByVal a_userinmodule As a_UserInModule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand

        Dim str As New StringBuilder
        If (a_userinmodule.UserId IsNot Nothing) Then
            ' A comma is added only when the builder already holds an assignment. This is why
            ' "update ... set " is prefixed only after the list is built. If every property is
            ' Nothing, the SET list is empty, no statement is sent and 0 is returned.
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            ' Example: with only ModuleId and LastModifiedOn set, the builder ends as ModuleId =
            ' @ModuleId, LastModifiedOn = @LastModifiedOn under SQL Server parameter naming.
            str.AppendFormat("UserId = {0}", db.BuildParameterName("UserId"))
    
        End If
        If (a_userinmodule.ModuleId IsNot Nothing) Then
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            str.AppendFormat("ModuleId = {0}", db.BuildParameterName("ModuleId"))
    
        End If
        If (a_userinmodule.CreatedBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            str.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
    
        End If
        ' Unlike Insert, CreatedOn is included whenever it is not Nothing, even when it holds
        ' DateTime.MinValue; that value is then bound as NULL below.
        If (a_userinmodule.CreatedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            str.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
    
        End If
        If (a_userinmodule.LastModifyBy IsNot Nothing) Then
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            str.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
    
        End If
        If (a_userinmodule.LastModifiedOn IsNot Nothing) Then
            If Not String.IsNullOrEmpty(str.ToString()) Then
                str.Append(", ")
            End If

            str.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
    
        End If
        If str.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the key placeholder is appended here and bound from the entity later.
        ' Otherwise the criteria text follows where unchanged, so it must be valid SQL for this
        ' table.
        If String.IsNullOrEmpty(criteria) Then

            str.AppendFormat("  where  UserInModuleId = {0}", db.BuildParameterName("UserInModuleId"))

        Else

            str.AppendFormat(" where {0}", criteria)

        End If

        ' The prefix is added last, which turns the example above into update a_UserInModule set
        ' ModuleId = @ModuleId, LastModifiedOn = @LastModifiedOn  where  UserInModuleId =
        ' @UserInModuleId.
        str.Insert(0, "update a_UserInModule set ")

        sqlCommand = db.GetSqlStringCommand(str.ToString())

        ' Parameters are added under the same Nothing checks used for the SET list, so each
        ' placeholder gets exactly one parameter. A property equal to its MinValue, such as a
        ' UserId of Decimal.MinValue, is bound as DBNull and clears the column.
        If (a_userinmodule.UserId IsNot Nothing) Then
            If a_userinmodule.UserId = Decimal.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("UserId"), DbType.Decimal, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("UserId"), DbType.Decimal, a_userinmodule.UserId)
	End If
        
        End If
        If (a_userinmodule.ModuleId IsNot Nothing) Then
            If a_userinmodule.ModuleId = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("ModuleId"), DbType.Int32, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("ModuleId"), DbType.Int32, a_userinmodule.ModuleId)
	End If
        
        End If
        If (a_userinmodule.CreatedBy IsNot Nothing) Then
            If a_userinmodule.CreatedBy = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, a_userinmodule.CreatedBy)
	End If
        
        End If
        If (a_userinmodule.CreatedOn IsNot Nothing) Then
            If a_userinmodule.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, a_userinmodule.CreatedOn)
	End If
        
        End If
        If (a_userinmodule.LastModifyBy IsNot Nothing) Then
            If a_userinmodule.LastModifyBy = Integer.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, a_userinmodule.LastModifyBy)
	End If
        
        End If
        If (a_userinmodule.LastModifiedOn IsNot Nothing) Then
            If a_userinmodule.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
		db.AddInParameter(sqlCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, a_userinmodule.LastModifiedOn)
	End If
        
        End If
        ' The key parameter is bound only when there is no criteria, matching the WHERE clause
        ' chosen above; the entity's UserInModuleId then decides which row changes.
        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(sqlCommand, db.BuildParameterName("UserInModuleId"), DbType.Decimal, a_userinmodule.UserInModuleId)

        End If

        Dim rowsAffected As Integer
        Try
            If (transaction Is Nothing) Then
            
                rowsAffected = db.ExecuteNonQuery(sqlCommand)
            Else
                rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed here only when no caller transaction owns it.
            If transaction Is Nothing Then
                If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected
    End Function
#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Entity overloads delete by the entity's UserInModuleId; the criteria-only overloads pass
    ''' Nothing for the entity instead.
    ''' </summary>
    Public Shared Function Delete(ByVal a_userinmodule As a_UserInModule) As Integer

        Return Delete(a_userinmodule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction) As Integer

        Return Delete(a_userinmodule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal a_userinmodule As a_UserInModule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Return Delete(a_userinmodule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria overloads delete every matching row, with the criteria text placed after where
    ''' unchanged.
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

    Public Shared Function Delete(ByVal a_userinmodule As a_UserInModule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim sqlCommand As DbCommand
        Dim str As New StringBuilder

        str.AppendFormat("delete from a_UserInModule")

        If String.IsNullOrEmpty(criteria) Then

            str.AppendFormat(" where UserInModuleId =  {0}", db.BuildParameterName("UserInModuleId"))

        Else

            str.AppendFormat(" where {0}", criteria)

        End If

        sqlCommand = db.GetSqlStringCommand(str.ToString())

        If String.IsNullOrEmpty(criteria) Then

            db.AddInParameter(sqlCommand, db.BuildParameterName("UserInModuleId"), DbType.Decimal, a_userinmodule.UserInModuleId)

        End If

        Dim rowsAffected As Integer
        Try

            If (transaction Is Nothing) Then
            
                rowsAffected = db.ExecuteNonQuery(sqlCommand)
		
            Else
                rowsAffected = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If Not sqlCommand.Connection Is Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                    sqlCommand.Connection.Close()
                End If
            End If
        End Try

        Return rowsAffected
    End Function
#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns every row when criteria is empty; otherwise the criteria follows where. For example,
    ''' Retrieve("ModuleId = 3") runs select * from a_UserInModule where ModuleId = 3. The result is
    ''' a list, empty when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of a_UserInModule)

        Dim Sql As String = "select * from a_UserInModule"

        If Not String.IsNullOrEmpty(criteria) Then
            Sql += " where " + criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dataReader As DbDataReader = Nothing

        Try
            ' The reader stays open while BuildList consumes it. The Finally block closes it only
            ' after the list is built or reading fails.
            dataReader = CType(db.ExecuteReader(CommandType.Text, Sql), DbDataReader)

            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of a_UserInModule)

        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of a_UserInModule)

        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Example: a key of 42 runs select * from a_UserInModule where UserInModuleId = 42. The method
    ''' returns the first row found, or Nothing when the list is empty.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal userinmoduleid As Decimal, ByVal connectionStringName As String) As a_UserInModule

        Dim a_userinmoduleList As List(Of a_UserInModule) = Retrieve(String.Format("UserInModuleId = {0}", userinmoduleid), connectionStringName)

        If a_userinmoduleList.Count = 0 Then
             Return Nothing
        End If

        Return a_userinmoduleList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal userinmoduleid As Decimal) As a_UserInModule

        Return RetrieveByKey(userinmoduleid, String.Empty)
    End Function
#End Region

#Region "BuildingList"

    ''' <summary>
    ''' Copies each reader row into a new a_UserInModule, reading columns by name. A DBNull column
    ''' leaves the matching property as the constructor set it, so a NULL in the database reads back
    ''' unset rather than as a MinValue marker. CDec, CInt and CDate convert the values, so the
    ''' column types must be convertible to those.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of a_UserInModule)

        ' Now we have the data in memory.
        Dim a_userinmoduleList As New List(Of a_UserInModule)
        Dim a_userinmodule As a_UserInModule

        'Loop thru and populate collection.
        While dataReader.Read()

            a_userinmodule = New a_UserInModule()
            If Not IsDBNull(dataReader("UserInModuleId")) Then
                a_userinmodule.UserInModuleId = CDec(dataReader("UserInModuleId"))
            End If

            If Not IsDBNull(dataReader("UserId")) Then
                a_userinmodule.UserId = CDec(dataReader("UserId"))
            End If

            If Not IsDBNull(dataReader("ModuleId")) Then
                a_userinmodule.ModuleId = CInt(dataReader("ModuleId"))
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                a_userinmodule.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                a_userinmodule.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                a_userinmodule.LastModifyBy = CInt(dataReader("LastModifyBy"))
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                a_userinmodule.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            a_userinmoduleList.Add(a_userinmodule)
        End While

        Return a_userinmoduleList
    End Function
#End Region

#Region "ToListOfObjects"

    ''' <summary>
    ''' Maps each DataRow onto a new a_UserInModule by reflection: every public property of the type
    ''' is looked up as a column of the same name, so the table must contain all of them. Returns
    ''' Nothing, not an empty list, when the table has no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of a_UserInModule)

        If dt.Rows.Count = 0 Then

            Return Nothing
        End If

        Dim a_userinmoduleList As New List(Of a_UserInModule)
        Dim a_userinmodule As New a_UserInModule
        Dim columns() As Reflection.PropertyInfo = a_userinmodule.GetType.GetProperties()

        For Each dr As DataRow In dt.Rows
            a_userinmodule = New a_UserInModule
            For Each column As Reflection.PropertyInfo In columns
                ' DBNull becomes Nothing. Other values go to SetValue as stored, and SetValue does
                ' no conversion, so each column's type must be assignable to its property, for
                ' example a Decimal column for a Decimal? property.
                If dr(column.Name) Is DBNull.Value Then
                    column.SetValue(a_userinmodule, Nothing, Nothing)
                Else
                    column.SetValue(a_userinmodule, dr(column.Name), Nothing)
                End If
            Next
            a_userinmoduleList.Add(a_userinmodule)
        Next
        a_userinmodule = Nothing

        columns = Nothing

        Return a_userinmoduleList
    End Function
#End Region

#Region "ToDataTable"

	''' <summary>
	''' Builds a DataTable with one column per property of the first item's type and one row per
	''' item; returns Nothing for an empty list.
	''' </summary>
	Public Shared Function ToDataTable(ByVal a_userinmoduleList As List(Of a_UserInModule)) As DataTable

		If a_userinmoduleList.Count = 0 Then
			Return Nothing
		End If

		Dim columns() As Reflection.PropertyInfo = a_userinmoduleList(0).GetType().GetProperties()
		Dim dataTable As New DataTable

		For Each pi As Reflection.PropertyInfo In columns
	  
			' A generic property type is reduced to its type argument. Nullable(Of Decimal) prints
			' as System.Nullable`1[System.Decimal]; the text from [ onward, with brackets removed,
			' is System.Decimal, which Type.GetType resolves case-insensitively without throwing.
			' This is needed because DataColumn does not accept Nullable types, so nullability is
			' carried by DBNull values instead.
			If (pi.PropertyType.IsGenericType()) Then
			   dataTable.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
			Else
			   dataTable.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
			End If
	  
		Next

		For Each a_userinmodule As a_UserInModule In a_userinmoduleList
			Dim row As DataRow = dataTable.NewRow()
			For Each pi As Reflection.PropertyInfo In columns
				' Nothing values are written as DBNull, the form a DataRow uses for a missing
				' value.
				If pi.GetValue(a_userinmodule, Nothing) Is Nothing Then
					row(pi.Name) = DBNull.Value
				Else
					row(pi.Name) = pi.GetValue(a_userinmodule, Nothing)
				End If
			Next
			dataTable.Rows.Add(row)
		Next

		columns = Nothing

		Return dataTable
	End Function

#End Region
End Class
End Namespace
