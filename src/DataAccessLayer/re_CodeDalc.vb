#Region "Namespace Reference"

Imports System.Text
Imports System.Data.Common

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer

	''' <summary>
	''' Static data access for the re_Code table through the Enterprise Library Database class. Each
	''' group of overloads passes its arguments to one full method that takes every option. An empty
	''' or Nothing connection string name falls back to ConfigManager.ConnectionStringName, and a
	''' Nothing transaction means the call runs on its own connection. Rows map to re_Code objects
	''' by column name, and the conversion helpers map the same objects to and from a DataTable by
	''' property name.
	''' </summary>
	Public Class re_CodeDalc

#Region "Insert Methods"

		''' <summary>
		''' Each convenience overload fills the missing arguments with a Nothing transaction,
		''' String.Empty as the connection name or a local CodeId, then calls the full Insert. Only
		''' the overloads that take CodeId ByRef hand the new identity back to the caller.
		''' </summary>
		Public Shared Sub Insert(ByVal re_code As re_Code)
		    Dim CodeId As Integer = 0
		    Insert(re_code, Nothing, String.Empty, CodeId)
		End Sub

		Public Shared Sub Insert(ByVal re_code As re_Code, ByVal connectionStringName As String)
		    Dim CodeId As Integer = 0
			Insert(re_code, Nothing, connectionStringName, CodeId)
		End Sub

		Public Shared Sub Insert(ByVal re_code As re_Code, ByRef CodeId As Integer)
		    Insert(re_code, Nothing, String.Empty, CodeId)
		End Sub

		Public Shared Sub Insert(ByVal re_code As re_Code, ByVal connectionStringName As String, ByRef CodeId As Integer)
			Insert(re_code, Nothing, connectionStringName, CodeId)
		End Sub

        ''' <summary>
        ''' With a transaction the insert runs inside it, and the Finally block leaves the
        ''' connection open for the caller's later commands.
        ''' </summary>
        Public Shared Sub Insert(ByVal re_code As re_Code, ByVal transaction As DbTransaction, ByRef CodeId As Integer)
            Insert(re_code, transaction, String.Empty, CodeId)
        End Sub

        Public Shared Sub Insert(ByVal re_code As re_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim CodeId As Integer = 0
            Insert(re_code, transaction, connectionStringName, CodeId)
        End Sub


        Public Shared Sub Insert(ByVal re_code As re_Code, ByVal transaction As DbTransaction)
            Dim CodeId As Integer = 0
            Insert(re_code, transaction, String.Empty, CodeId)
        End Sub

        ''' <summary>
        ''' Writes all eleven data columns in one statement and returns the new key through CodeId.
        ''' The database is resolved first because BuildParameterName depends on the chosen provider
        ''' for its placeholder syntax, so the SQL text and the parameters must come from the same
        ''' genDb.
        ''' </summary>
        Public Shared Sub Insert(ByVal re_code As re_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CodeId As Integer)
            Dim genDb As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim objectValueParam As Object
            Dim sqlCommand As New StringBuilder

            ' The column list and the placeholder list must stay in the same order. CodeId is left
            ' out here and read back through scope_identity().
            sqlCommand.Append("insert into re_Code(")
            sqlCommand.Append("[MainCode], [SubCode], [Description], [Param1], [Param2], [CodeLogic], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", genDb.BuildParameterName("MainCode"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("SubCode"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("Description"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("Param1"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("Param2"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("CodeLogic"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("IsActive"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", genDb.BuildParameterName("LastModifiedOn"))
			sqlCommand.Append(")")
		    ' Appending select scope_identity() in the same batch makes ExecuteScalar return the
		    ' identity value created by this insert.
		    sqlCommand.Append(" select scope_identity()")
            
			cmd = genDb.GetSqlStringCommand(sqlCommand.ToString)

			' Each property that is Nothing is sent as DBNull.Value, so its column is stored as
			' NULL.
			If Not re_code.MainCode Is Nothing Then
				objectValueParam = re_code.MainCode
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("MainCode"), DbType.String, objectValueParam)

			If Not re_code.SubCode Is Nothing Then
				objectValueParam = re_code.SubCode
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("SubCode"), DbType.String, objectValueParam)

			If Not re_code.Description Is Nothing Then
				objectValueParam = re_code.Description
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("Description"), DbType.String, objectValueParam)

			If Not re_code.Param1 Is Nothing Then
				objectValueParam = re_code.Param1
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("Param1"), DbType.String, objectValueParam)

			If Not re_code.Param2 Is Nothing Then
				objectValueParam = re_code.Param2
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("Param2"), DbType.String, objectValueParam)

			If Not re_code.CodeLogic Is Nothing Then
				objectValueParam = re_code.CodeLogic
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("CodeLogic"), DbType.String, objectValueParam)

			If Not re_code.IsActive Is Nothing Then
				objectValueParam = re_code.IsActive
			Else
				objectValueParam = DBNull.Value
			End If
			' IsActive is bound as a string, which matches the CStr read in BuildList.
			genDb.AddInParameter(cmd, genDb.BuildParameterName("IsActive"), DbType.String, objectValueParam)

			If Not re_code.CreatedBy Is Nothing Then
				objectValueParam = re_code.CreatedBy
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedBy"), DbType.Int32, objectValueParam)

			' A date equal to DateTime.MinValue is also sent as DBNull.Value, so both Nothing and
			' DateTime.MinValue store NULL.
			If Not re_code.CreatedOn Is Nothing AndAlso re_code.CreatedOn.Value <> DateTime.MinValue Then
				objectValueParam = re_code.CreatedOn
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedOn"), DbType.DateTime, objectValueParam)

			If Not re_code.LastModifiedBy Is Nothing Then
				objectValueParam = re_code.LastModifiedBy
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValueParam)

			If Not re_code.LastModifiedOn Is Nothing AndAlso re_code.LastModifiedOn.Value <> DateTime.MinValue Then
				objectValueParam = re_code.LastModifiedOn
			Else
				objectValueParam = DBNull.Value
			End If
			genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValueParam)

            Try
                If transaction Is Nothing Then
                    ' ExecuteScalar returns the identity as an Object, and the assignment converts
                    ' it to Integer; for example, a returned 42 leaves CodeId = 42 for the caller.
                    CodeId = genDb.ExecuteScalar(cmd)
                Else
                    CodeId = genDb.ExecuteScalar(cmd, transaction)
                End If

            Catch ex As Exception

			    Throw ex

		    Finally
			    ' When no transaction was passed, any open connection on the command is closed. A
			    ' connection used by a transaction is left open so the caller can still commit or
			    ' roll back.
			    If transaction Is Nothing Then
				    If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					        cmd.Connection.Close()
				    End If
			    End If

		    End Try

	    End Sub

#End Region

#Region "Update Methods"

	    ''' <summary>
	    ''' Without criteria the row is matched by re_code.CodeId. The other arguments default to
	    ''' Nothing or String.Empty before the full Update runs.
	    ''' </summary>
	    Public Shared Function Update(ByVal re_code As re_Code) As Integer
	        Return Update(re_code, Nothing, Nothing, String.Empty)
	    End Function

	    Public Shared Function Update(ByVal re_code As re_Code, ByVal transaction As DbTransaction) As Integer
	        Return Update(re_code, Nothing, transaction, String.Empty)
	    End Function

        Public Shared Function Update(ByVal re_code As re_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(re_code, Nothing, transaction, connectionStringName)
        End Function

	    Public Shared Function Update(ByVal re_code As re_Code, ByVal criteria As String) As Integer
	        Return Update(re_code, criteria, Nothing, String.Empty)
	    End Function

        Public Shared Function Update(ByVal re_code As re_Code, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(re_code, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal re_code As re_Code, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(re_code, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates only the columns whose property is not Nothing, so a partly filled re_Code
        ''' changes just those columns and leaves the rest as stored. It returns the affected row
        ''' count from ExecuteNonQuery. When no property is set it returns 0 without touching the
        ''' database. When criteria is given, it is appended verbatim as the where clause and
        ''' replaces the CodeId match.
        ''' </summary>
        Public Shared Function Update(ByVal re_code As re_Code, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim genDb As Database
            If String.IsNullOrEmpty(connectionStringName) Then
               genDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
               genDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

	        Dim sqlCommand As New StringBuilder

			' The set clause is built first, without the "update re_Code set" prefix, so
			' sqlCommand stays empty until a column is added. That emptiness decides whether a
			' comma is needed, and it signals the no-change case checked after the last column.
			If Not re_code.MainCode Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("MainCode = {0}", genDb.BuildParameterName("MainCode"))
			End If

			If Not re_code.SubCode Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("SubCode = {0}", genDb.BuildParameterName("SubCode"))
			End If

			If Not re_code.Description Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Description = {0}", genDb.BuildParameterName("Description"))
			End If

			If Not re_code.Param1 Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Param1 = {0}", genDb.BuildParameterName("Param1"))
			End If

			If Not re_code.Param2 Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("Param2 = {0}", genDb.BuildParameterName("Param2"))
			End If

			If Not re_code.CodeLogic Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CodeLogic = {0}", genDb.BuildParameterName("CodeLogic"))
			End If

			If Not re_code.IsActive Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("IsActive = {0}", genDb.BuildParameterName("IsActive"))
			End If

			If Not re_code.CreatedBy Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedBy = {0}", genDb.BuildParameterName("CreatedBy"))
			End If

			' Unlike the insert, a CreatedOn equal to DateTime.MinValue still adds the column
			' here. The parameter step below turns that value into NULL, which clears the stored
			' date.
			If Not re_code.CreatedOn Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("CreatedOn = {0}", genDb.BuildParameterName("CreatedOn"))
			End If

			If Not re_code.LastModifiedBy Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedBy = {0}", genDb.BuildParameterName("LastModifiedBy"))
			End If

			If Not re_code.LastModifiedOn Is Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
					sqlCommand.Append(", ")
				End If
				sqlCommand.AppendFormat("LastModifiedOn = {0}", genDb.BuildParameterName("LastModifiedOn"))
			End If

			' Example: with only MainCode and IsActive set, the text so far is "MainCode = p1,
			' IsActive = p2". With no property set the text is empty, and the method returns 0
			' before any command is created.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  CodeId = {0}", genDb.BuildParameterName("CodeId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If

            ' The prefix is inserted after the where clause has been appended, giving for example
            ' "update re_Code set MainCode = p1, IsActive = p2  where CodeId = p3". Each p stands
            ' for the name that BuildParameterName returned.
            sqlCommand.Insert(0, "update re_Code set ")

			cmd = genDb.GetSqlStringCommand(sqlCommand.ToString())

			' Parameters are added under the same conditions as the set clause above, so each
			' placeholder in the text gets exactly one matching parameter. Changing one condition
			' without the other leaves a placeholder unbound or a parameter unused.
			If Not re_code.MainCode Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("MainCode"), DbType.String, re_code.MainCode)
			End If

			If Not re_code.SubCode Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("SubCode"), DbType.String, re_code.SubCode)
			End If

			If Not re_code.Description Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("Description"), DbType.String, re_code.Description)
			End If

			If Not re_code.Param1 Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("Param1"), DbType.String, re_code.Param1)
			End If

			If Not re_code.Param2 Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("Param2"), DbType.String, re_code.Param2)
			End If

			If Not re_code.CodeLogic Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("CodeLogic"), DbType.String, re_code.CodeLogic)
			End If

			If Not re_code.IsActive Is Nothing Then
				genDb.AddInParameter(cmd, genDb.BuildParameterName("IsActive"), DbType.String, re_code.IsActive)
			End If

            ' Integer.MinValue and DateTime.MinValue act as markers for setting a column to NULL,
            ' since Nothing already means the column stays unchanged. For example, LastModifiedBy
            ' = Integer.MinValue produces "LastModifiedBy = p" bound to DBNull.
            If Not re_code.CreatedBy Is Nothing Then
                If re_code.CreatedBy.Value = Integer.MinValue Then
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                     genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedBy"), DbType.Int32, re_code.CreatedBy)
                End If
                    
            End If

            If Not re_code.CreatedOn Is Nothing Then
                If re_code.CreatedOn.Value = DateTime.MinValue Then
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("CreatedOn"), DbType.DateTime, re_code.CreatedOn)
                End If
            End If

            If Not re_code.LastModifiedBy Is Nothing Then
                If re_code.LastModifiedBy.Value = Integer.MinValue Then
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                     genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedBy"), DbType.Int32, re_code.LastModifiedBy)
                End If
            End If

            If Not re_code.LastModifiedOn Is Nothing Then
                If re_code.LastModifiedOn.Value = DateTime.MinValue Then
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genDb.AddInParameter(cmd, genDb.BuildParameterName("LastModifiedOn"), DbType.DateTime, re_code.LastModifiedOn)
                End If
            End If

            ' The CodeId parameter is bound only when the default where clause refers to it. With
            ' custom criteria, re_code.CodeId is ignored.
            If String.IsNullOrEmpty(criteria) Then
                genDb.AddInParameter(cmd, genDb.BuildParameterName("CodeId"), DbType.Int32, re_code.CodeId)
            End If

		    Try
			 If transaction Is Nothing Then
				  Return genDb.ExecuteNonQuery(cmd)
			 Else
				  Return genDb.ExecuteNonQuery(cmd, transaction)
			 End If

		    Catch ex As Exception

			    Throw ex

		    Finally
			    If transaction Is Nothing Then
				    If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					 cmd.Connection.Close()
				    End If
			    End If

		    End Try

	    End Function

#End Region

#Region "Delete Methods"

	    ''' <summary>
	    ''' Overloads that take a re_Code delete the row with its CodeId. Overloads that take only
	    ''' criteria pass Nothing for re_code and delete every row the criteria text matches.
	    ''' </summary>
	    Public Shared Function Delete(ByVal re_code As re_Code) As Integer
	        Return Delete(re_code, Nothing, Nothing, String.Empty)
	    End Function

	    Public Shared Function Delete(ByVal re_code As re_Code, ByVal transaction As DbTransaction) As Integer
	        Return Delete(re_code, Nothing, transaction, String.Empty)
	    End Function

        Public Shared Function Delete(ByVal re_code As re_Code, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(re_code, Nothing, transaction, connectionStringName)
        End Function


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
        ''' Deletes the rows matched by criteria, or the single row whose CodeId equals
        ''' re_code.CodeId when criteria is empty or Nothing. re_code is read only in that second
        ''' case. Returns the count of deleted rows that ExecuteNonQuery reports.
        ''' </summary>
        Public Shared Function Delete(ByVal re_code As re_Code, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim genDb As Database
            If String.IsNullOrEmpty(connectionStringName) Then
               genDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
               genDb = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sqlCommand As New StringBuilder
			sqlCommand.AppendFormat("delete from re_Code")

            If String.IsNullOrEmpty(criteria) Then
               sqlCommand.AppendFormat(" where CodeId =  {0}", genDb.BuildParameterName("CodeId"))
            Else
               ' criteria goes in as raw SQL after "where"; for example, "IsActive = 'N'" gives
               ' "delete from re_Code where IsActive = 'N'".
               sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = genDb.GetSqlStringCommand(sqlCommand.ToString)
		
		 If String.IsNullOrEmpty(criteria) Then
            genDb.AddInParameter(cmd, genDb.BuildParameterName("CodeId"), DbType.Int32, re_code.CodeId)
		 End If

		 Try
			If transaction Is Nothing Then
			     Return genDb.ExecuteNonQuery(cmd)
			Else
				Return genDb.ExecuteNonQuery(cmd, transaction)
			End If

		 Catch ex As Exception

			 Throw ex

		 Finally
			 ' Same connection rule as Insert: the connection is closed only when no transaction
			 ' is using it.
			 If transaction Is Nothing Then
				 If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					  cmd.Connection.Close()
				 End If
			 End If

		 End Try

	 End Function

#End Region

#Region "Build List Methods"

	    ''' <summary>
	    ''' Reads every column of the rows matched by criteria, or of all rows when criteria is
	    ''' empty, and maps them through BuildList. criteria is raw SQL appended after " where ".
	    ''' The reader is closed in the Finally block whether BuildList succeeds or throws, so it is
	    ''' not left open on either path.
	    ''' </summary>
	    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of re_Code)
	        Dim sqlCommand As String = "select * from re_Code"

	        If Not String.IsNullOrEmpty(criteria) Then
                sqlCommand &= " where " & criteria
	        End If

		    Dim genDb As Database
		    If String.IsNullOrEmpty(connectionStringName) Then
			    genDb = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		    Else
			    genDb = DatabaseFactory.CreateDatabase(connectionStringName)
		    End If
		
		Dim dataReader As DbDataReader = Nothing

            Try
                dataReader = genDb.ExecuteReader(CommandType.Text, sqlCommand)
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

    Public Shared Function Retrieve() As List(Of re_Code)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of re_Code)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks a row up by key by formatting criteria such as "CodeId = 7" for the general Retrieve.
    ''' It returns Nothing when no row matches, otherwise the first row returned.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal codeid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.re_Code
        Dim re_codeList As List(Of re_Code) = Retrieve(String.Format("CodeId = {0}", codeid), connectionStringName)
        If re_codeList.Count = 0 Then
            Return Nothing
        End If
        Return re_codeList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal codeid As Integer) As Pelravia.Bank.Model.re_Code
        Return RetrieveByKey(codeid, String.Empty)
    End Function
    
	''' <summary>
	''' Maps each row of the reader to a new re_Code by column name. A column holding NULL leaves
	''' the property at the value a new re_Code starts with. The reader must expose every column
	''' named here, which select * in Retrieve provides. The caller keeps ownership of the reader
	''' and closes it.
	''' </summary>
	Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of re_Code)

		Dim re_codeList As New List(Of re_Code)
		Dim re_code As re_Code

            While dataReader.Read()
                re_code = New re_Code
                If Not IsDBNull(dataReader("CodeId")) Then
                    re_code.CodeId = CInt(dataReader("CodeId"))
                End If
                If Not IsDBNull(dataReader("MainCode")) Then
                    re_code.MainCode = CStr(dataReader("MainCode"))
                End If
                If Not IsDBNull(dataReader("SubCode")) Then
                    re_code.SubCode = CStr(dataReader("SubCode"))
                End If
                If Not IsDBNull(dataReader("Description")) Then
                    re_code.Description = CStr(dataReader("Description"))
                End If
                If Not IsDBNull(dataReader("Param1")) Then
                    re_code.Param1 = CStr(dataReader("Param1"))
                End If
                If Not IsDBNull(dataReader("Param2")) Then
                    re_code.Param2 = CStr(dataReader("Param2"))
                End If
                If Not IsDBNull(dataReader("CodeLogic")) Then
                    re_code.CodeLogic = CStr(dataReader("CodeLogic"))
                End If
                If Not IsDBNull(dataReader("IsActive")) Then
                    re_code.IsActive = CStr(dataReader("IsActive"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    re_code.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    re_code.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    re_code.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    re_code.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                re_codeList.Add(re_code)
            End While

		BuildList = re_codeList

	End Function

#End Region

#Region "Data Table Conversion"

	''' <summary>
	''' Builds re_Code objects from a DataTable by setting each public property from the column of
	''' the same name, so the table needs a column for every property. It returns Nothing, not an
	''' empty list, when the table has no rows. DBNull cells become Nothing. Other cell values go to
	''' SetValue as stored, so each column type has to be assignable to its property type.
	''' </summary>
	Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of re_Code)

		If dt.Rows.Count = 0 Then
			Return Nothing
		End If

		Dim dr As DataRow
		Dim re_codeList As New List(Of re_Code)
		Dim re_code As New re_Code

		' The property list is read once from a throwaway instance and reused for every row.
		Dim props() As System.Reflection.PropertyInfo = re_code.GetType().GetProperties()

		Dim intRowIndex As Integer = 0
		While intRowIndex < dt.Rows.Count
			Dim propertyInfo As System.Reflection.PropertyInfo
			dr = dt.Rows(intRowIndex)

			' A fresh instance per row keeps each list entry separate. Reusing one object would
			' make every entry the same reference holding the last row.
			re_code = New re_Code()

			For Each propertyInfo In props
				If dr(propertyInfo.Name) Is DBNull.Value Then
					propertyInfo.SetValue(re_code, Nothing, Nothing)
				Else
					propertyInfo.SetValue(re_code, dr(propertyInfo.Name), Nothing)
				End If
			Next

			re_codeList.Add(re_code)
			intRowIndex = intRowIndex + 1
		End While

		re_code = Nothing
		props = Nothing

		Return re_codeList
	End Function

	''' <summary>
	''' Builds a DataTable named re_Code with one column per public property of re_Code and one row
	''' per list item. It returns Nothing for an empty list, because the column set is taken from
	''' the first item's type.
	''' </summary>
	Public Shared Function ToDataTable(ByVal re_codeList As List(Of re_Code)) As DataTable

		If re_codeList.Count = 0 Then
			Return Nothing
		End If

		Dim props() As System.Reflection.PropertyInfo = re_codeList.Item(0).GetType().GetProperties()

		Dim dt As New DataTable()
		Dim dr As DataRow

		Dim intColIndex As Integer = 0
		With dt
			While intColIndex < props.Length
				Dim propertyInfo As System.Reflection.PropertyInfo = props(intColIndex)

				' DataColumn does not accept Nullable types, so for a generic property type the
				' type argument is taken from the type name. For example,
				' "System.Nullable`1[System.Int32]" is cut at "[" to "[System.Int32]", and
				' removing the brackets leaves "System.Int32". Type.GetType then resolves it
				' without throwing and ignoring case.
				If propertyInfo.PropertyType.IsGenericType Then
                    .Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString.Substring(propertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
				End If

				intColIndex = intColIndex + 1
			End While

			Dim intRowIndex As Integer = 0 
			While intRowIndex < re_codeList.Count
                Dim re_code As re_Code = re_codeList.Item(intRowIndex)
				dr = dt.NewRow()

				For Each propertyInfo As System.Reflection.PropertyInfo In props
					' Nothing values are written as DBNull.Value, the DataTable form of a missing
					' value, and ToListOfObjects turns them back into Nothing.
					If propertyInfo.GetValue(re_code, Nothing) Is Nothing Then
						dr(propertyInfo.Name) = DBNull.Value
					Else
						dr(propertyInfo.Name) = propertyInfo.GetValue(re_code, Nothing)
					End If
				Next

				.Rows.Add(dr)
				intRowIndex = intRowIndex + 1
			End While

		End With

		dt.TableName = "re_Code"
		dr = Nothing
		props = Nothing
		Return dt

	End Function

#End Region

End Class

End Namespace
