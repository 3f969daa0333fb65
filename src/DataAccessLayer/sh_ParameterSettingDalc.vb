Option Strict Off
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	''' <summary>
	''' This class is intended to encapsulate high performance, scalable best practices for 
	''' common uses of sh_ParameterSetting
	''' </summary>
	Public Class sh_ParameterSettingDalc

		#Region "Insert Method"
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting)
			' An Integer initialised with Nothing is 0. It only receives the new identity from the
			' full overload and is then discarded, so this overload gives the caller no way to
			' learn the generated key.
			Dim ParameterSettingId As Integer = Nothing
			' Nothing for the transaction makes the core overload run on its own connection.
			' String.Empty selects the default connection string name from ConfigManager.
			Insert(sh_parametersetting, Nothing, String.Empty, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, connectionStringName As String)
			Dim ParameterSettingId As Integer = Nothing
			' This uses the same throwaway key as the parameterless overload; only the connection
			' string name differs.
			Insert(sh_parametersetting, Nothing, connectionStringName, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, ByRef ParameterSettingId As Integer)
			' The ByRef argument is passed straight through, so the caller's variable receives the
			' identity that the core overload reads back.
			Insert(sh_parametersetting, Nothing, String.Empty, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, connectionStringName As String, ByRef ParameterSettingId As Integer)
			Insert(sh_parametersetting, Nothing, connectionStringName, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object using a transaction.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction, ByRef ParameterSettingId As Integer)
			' The caller's transaction is used with the default connection string; commit,
			' rollback and the connection stay with the caller.
			Insert(sh_parametersetting, transaction, String.Empty, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object using a transaction.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction, connectionStringName As String)
			Dim ParameterSettingId As Integer = Nothing
			Insert(sh_parametersetting, transaction, connectionStringName, ParameterSettingId)
		End Sub
		
		''' <summary>
		''' Inserts a sh_ParameterSetting object using a transaction.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction)
			Dim ParameterSettingId As Integer = Nothing
			Insert(sh_parametersetting, transaction, String.Empty, ParameterSettingId)
		End Sub
				
		''' <summary>
		''' Inserts a sh_ParameterSetting object using a transaction.
		''' </summary>
		Public Shared Sub Insert(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction, connectionStringName As String, ByRef ParameterSettingId As Integer)
			' Core insert that every other Insert overload delegates to. It builds one
			' parameterised batch, binds the five data columns and writes the generated key into
			' the ByRef argument.
			Dim database As Database
			
			' A name that is Nothing or empty falls back to the application-wide name from
			' ConfigManager. Update, Delete and Retrieve follow the same rule.
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			
			' On a SQL Server database, where BuildParameterName adds an @ prefix, the finished
			' text is: insert into sh_ParameterSetting([MainCode], [SubCode], [Description],
			' [Param1], [Param2]) values( @MainCode, @SubCode, @Description, @Param1, @Param2)
			' select scope_identity(). ParameterSettingId is never written; the database generates
			' it.
			sqlCommand.Append("insert into sh_ParameterSetting(")
			sqlCommand.Append("[MainCode], [SubCode], [Description], [Param1], [Param2]")
			sqlCommand.Append(") values( ")
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("MainCode"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("SubCode"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Description"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Param1"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Param2"))
			sqlCommand.Append(")")
			' Appending scope_identity to the same batch returns the identity created by this
			' insert in this scope, and ExecuteScalar reads it as the first column of the first
			' row. A separate command would run in a different scope.
			sqlCommand.Append(" select scope_identity()")
			
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			
			' A property that is Nothing is sent as DBNull.Value so the column is stored as NULL.
			' ADO.NET treats a parameter value of Nothing as not supplied rather than as NULL.
			Dim objMainCode As Object
			If sh_parametersetting.MainCode IsNot Nothing Then
				objMainCode = sh_parametersetting.MainCode
			Else
				objMainCode = DBNull.Value
			End If
			' Parameter names come from the same BuildParameterName calls used in the SQL text,
			' which keeps placeholders and parameters matched. Renaming one without the other
			' breaks the command.
			database.AddInParameter(dbCommand, database.BuildParameterName("MainCode"), System.Data.DbType.String, objMainCode)
			Dim objSubCode As Object
			If sh_parametersetting.SubCode IsNot Nothing Then
				objSubCode = sh_parametersetting.SubCode
			Else
				objSubCode = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("SubCode"), System.Data.DbType.String, objSubCode)
			Dim objDescription As Object
			If sh_parametersetting.Description IsNot Nothing Then
				objDescription = sh_parametersetting.Description
			Else
				objDescription = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Description"), System.Data.DbType.String, objDescription)
			Dim objParam1 As Object
			If sh_parametersetting.Param1 IsNot Nothing Then
				objParam1 = sh_parametersetting.Param1
			Else
				objParam1 = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Param1"), System.Data.DbType.String, objParam1)
			Dim objParam2 As Object
			If sh_parametersetting.Param2 IsNot Nothing Then
				objParam2 = sh_parametersetting.Param2
			Else
				objParam2 = DBNull.Value
			End If
			database.AddInParameter(dbCommand, database.BuildParameterName("Param2"), System.Data.DbType.String, objParam2)
		
			Try
				If transaction Is Nothing Then
					' CInt converts the numeric result of scope_identity to Integer; for example,
					' 17 returned as a decimal becomes 17.
					ParameterSettingId = CInt(database.ExecuteScalar(dbCommand))
				Else
					' With a transaction the insert joins the caller's connection and uncommitted
					' work, so a rollback also removes the new row.
					ParameterSettingId = CInt(database.ExecuteScalar(dbCommand, transaction))
				End If
					
			Catch ex As Exception
		
				Throw ex
				
			Finally
			
				' The connection is closed only when no transaction was given. A transaction's
				' connection belongs to the caller, who still needs it open for commit or for
				' later commands.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State =  ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
				
			End Try
			
		End Sub
		
		#End Region
		
		#Region "Update Methods"
		
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting) As Integer
			Return Update(sh_parametersetting, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(sh_parametersetting, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Return Update(sh_parametersetting, Nothing, transaction, connectionStringName)
		End Function
		
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, criteria As String) As Integer
			Return Update(sh_parametersetting, criteria, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, criteria As String, connectionStringName As String) As Integer
			Return Update(sh_parametersetting, criteria, Nothing, connectionStringName)
		End Function
				
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, criteria As String, transaction As System.Data.Common.DbTransaction) As Integer
			Return Update(sh_parametersetting, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Core update that every other Update overload delegates to. It returns the number of rows
		''' affected, or 0 without touching the database when no property is set.
		''' </summary>
		Public Shared Function Update(sh_parametersetting As sh_ParameterSetting, criteria As String, transaction As System.Data.Common.DbTransaction, connectionStringName As String) As Integer
			Dim database As Database
			
			If String.IsNullOrEmpty(connectionStringName) Then
				database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				database = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			Dim dbCommand As DbCommand
			Dim sqlCommand As New StringBuilder()
			
			' Only properties that are not Nothing become SET clauses, so Update writes a partial
			' row. Nothing means leave the column unchanged, and no column can be set to NULL this
			' way.
			If sh_parametersetting.MainCode IsNot Nothing Then
				' A comma is added only when a clause already exists, so the list never starts
				' with a separator.
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("MainCode = {0}", database.BuildParameterName("MainCode"))
			End If

			If sh_parametersetting.SubCode IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("SubCode = {0}", database.BuildParameterName("SubCode"))
			End If

			If sh_parametersetting.Description IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("Description = {0}", database.BuildParameterName("Description"))
			End If

			If sh_parametersetting.Param1 IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("Param1 = {0}", database.BuildParameterName("Param1"))
			End If

			If sh_parametersetting.Param2 IsNot Nothing Then
				If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
					sqlCommand.Append(", ")
				End If
				
				sqlCommand.AppendFormat("Param2 = {0}", database.BuildParameterName("Param2"))
			End If

			' Every property was Nothing, so there is nothing to set. Returning 0 here avoids
			' running an update with an empty SET list.
			If sqlCommand.Length = 0 Then
				Return 0
			End If

			' Without criteria the row is matched by the object's ParameterSettingId. With
			' criteria the text is appended verbatim, may match many rows, and the object's key is
			' ignored.
			If String.IsNullOrEmpty(criteria) Then
				sqlCommand.AppendFormat("  where  ParameterSettingId = {0}", database.BuildParameterName("ParameterSettingId"))
			Else
				sqlCommand.AppendFormat(" where {0}", criteria)
			End If
			
			' The statement prefix goes in last because the emptiness checks above need the
			' builder to hold only SET clauses. For example, with only Description and Param1 set
			' and no criteria on SQL Server: update sh_ParameterSetting set Description =
			' @Description, Param1 = @Param1  where  ParameterSettingId = @ParameterSettingId.
			sqlCommand.Insert(0, "update sh_ParameterSetting set ")
			dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())
			
			' Parameters are added under the same Nothing tests used for the text, so each
			' placeholder in the SQL gets exactly one matching parameter.
			If sh_parametersetting.MainCode IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("MainCode"), System.Data.DbType.String, sh_parametersetting.MainCode)
			End If
			
			If sh_parametersetting.SubCode IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("SubCode"), System.Data.DbType.String, sh_parametersetting.SubCode)
			End If
			
			If sh_parametersetting.Description IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Description"), System.Data.DbType.String, sh_parametersetting.Description)
			End If
			
			If sh_parametersetting.Param1 IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Param1"), System.Data.DbType.String, sh_parametersetting.Param1)
			End If
			
			If sh_parametersetting.Param2 IsNot Nothing Then
				database.AddInParameter(dbCommand, database.BuildParameterName("Param2"), System.Data.DbType.String, sh_parametersetting.Param2)
			End If
			
			' The key parameter is added only in the case that put its placeholder into the WHERE
			' clause.
			If String.IsNullOrEmpty(criteria) Then
					database.AddInParameter(dbCommand, database.BuildParameterName("ParameterSettingId"), DbType.Int32,sh_parametersetting.ParameterSettingId)
			End If
			
			Try
				If transaction Is Nothing Then
					' ExecuteNonQuery returns the affected row count, so 0 means no row matched
					' the key or the criteria.
					Return database.ExecuteNonQuery(dbCommand)
				Else
					Return database.ExecuteNonQuery(dbCommand, transaction)
				End If
					
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State =  ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
		
		#End Region
		
		#Region "Delete Methods"

        ''' <summary>
        ''' Deletes the row whose key equals the object's ParameterSettingId, using the default
        ''' connection and no transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_parametersetting As sh_ParameterSetting) As Integer
            Return Delete(sh_parametersetting, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal sh_parametersetting As sh_ParameterSetting, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(sh_parametersetting, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal sh_parametersetting As sh_ParameterSetting, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(sh_parametersetting, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' The criteria overloads pass no object, so they depend on criteria being non-empty. The
        ''' core overload reads the object's key only when criteria is empty.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Core delete. It removes either the single row matching the object's key or every row
        ''' matching the criteria text, and returns the number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal sh_parametersetting As sh_ParameterSetting, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder()

            sqlCommand.AppendFormat("delete from sh_ParameterSetting")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where ParameterSettingId =  {0}", database.BuildParameterName("ParameterSettingId"))
            Else
                ' Criteria is placed into the SQL verbatim. For example, MainCode = 'A' produces
                ' delete from sh_ParameterSetting where MainCode = 'A', so callers must supply
                ' valid SQL for this table's columns.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = database.GetSqlStringCommand(sqlCommand.ToString())

            ' The key parameter is bound only when the key placeholder was written into the text.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ParameterSettingId"), DbType.Int32, sh_parametersetting.ParameterSettingId)
            End If
            Try
                If transaction Is Nothing Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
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
		
		#Region "Select Methods"
		''' <summary>
		''' Returns List of sh_ParameterSetting objects.
		''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sh_ParameterSetting)
            ' Core query behind the other Retrieve overloads and RetrieveByKey. It returns every
            ' row when criteria is empty, and an empty list rather than Nothing when no row
            ' matches.
            Dim database As Database
            Dim dataReader As DbDataReader
            Dim sqlCommand As String = "select * from sh_ParameterSetting"

            If Not String.IsNullOrEmpty(criteria) Then
                ' Criteria is appended as raw SQL with no parameters, so any literal values must
                ' already be quoted inside it.
                sqlCommand += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing
            Try
                ' The command runs as plain text with no bound parameters. BuildList reads the
                ' reader to the end before Finally closes it.
                dataReader = CType(database.ExecuteReader(System.Data.CommandType.Text, sqlCommand), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed here whether BuildList succeeds or throws, unless it is
                ' already closed.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of sh_ParameterSetting)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sh_ParameterSetting)
            Return Retrieve(criteria, String.Empty)
        End Function
        #End Region
        
        #Region "Select Single Row"
		Public Shared Function RetrieveByKey(parametersettingid As Integer, connectionStringName As String) As sh_ParameterSetting
			Dim sh_parametersettingList As List(Of sh_ParameterSetting)
			' The integer is formatted straight into the criteria; for example, 42 gives
			' ParameterSettingId = 42.
			sh_parametersettingList = Retrieve(String.Format("ParameterSettingId = {0}", parametersettingid), connectionStringName)
			
			' No match yields Nothing. If several rows matched, only the first in reader order is
			' returned.
			If sh_parametersettingList.Count = 0 Then
				Return Nothing
			Else
				Return sh_parametersettingList(0)
			End If
		End Function
		
		Public Shared Function RetrieveByKey(parametersettingid As Integer) As sh_ParameterSetting
			Return RetrieveByKey(parametersettingid, String.Empty)
		End Function
		#End Region
		
        ''' <summary>
        ''' Maps each reader row to a new sh_ParameterSetting by column name. The query uses select
        ''' *, so the result must contain all six columns read here, or the indexer throws.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sh_ParameterSetting)
            Dim sh_parametersettingList As New List(Of sh_ParameterSetting)
            Dim sh_parametersetting As sh_ParameterSetting

            While dataReader.Read()
                sh_parametersetting = New sh_ParameterSetting()
                ' A DBNull column is skipped, leaving the property at the value a new
                ' sh_ParameterSetting starts with.
                If Not IsDBNull(dataReader("ParameterSettingId")) Then
                    sh_parametersetting.ParameterSettingId = CInt(dataReader("ParameterSettingId"))
                End If

                If Not IsDBNull(dataReader("MainCode")) Then
                    sh_parametersetting.MainCode = CStr(dataReader("MainCode"))
                End If

                If Not IsDBNull(dataReader("SubCode")) Then
                    sh_parametersetting.SubCode = CStr(dataReader("SubCode"))
                End If

                If Not IsDBNull(dataReader("Description")) Then
                    sh_parametersetting.Description = CStr(dataReader("Description"))
                End If

                If Not IsDBNull(dataReader("Param1")) Then
                    sh_parametersetting.Param1 = CStr(dataReader("Param1"))
                End If

                If Not IsDBNull(dataReader("Param2")) Then
                    sh_parametersetting.Param2 = CStr(dataReader("Param2"))
                End If

                ' Objects are added in the order the reader returns rows. The query has no ORDER
                ' BY, so that order is not fixed.
                sh_parametersettingList.Add(sh_parametersetting)
            End While

            Return sh_parametersettingList
        End Function
		
        ''' <summary>
        ''' Convert DataTable To List Of sh_ParameterSetting
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sh_ParameterSetting)
            Dim dr As DataRow
            Dim sh_ParameterSettingList As List(Of sh_ParameterSetting)
            Dim sh_ParameterSettingInfo As sh_ParameterSetting
            Dim propertyInfoArr() As PropertyInfo
            Dim index As Integer
            ' An empty table returns Nothing rather than an empty list, so callers must test for
            ' Nothing. ToDataTable follows the same rule for an empty list.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                sh_ParameterSettingList = New List(Of sh_ParameterSetting)
                sh_ParameterSettingInfo = New sh_ParameterSetting()
                ' The property list is read once from a throwaway instance and reused for every
                ' row.
                propertyInfoArr = sh_ParameterSettingInfo.[GetType]().GetProperties()
                For index = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(index)
                    sh_ParameterSettingInfo = New sh_ParameterSetting()
                    For Each propertyInfo As PropertyInfo In propertyInfoArr
                        ' Each public property needs a column of the same name in the table, or
                        ' the row indexer throws. Matching is by name, so column order does not
                        ' matter.
                        If dr(propertyInfo.Name) Is DBNull.Value Then
                            propertyInfo.SetValue(sh_ParameterSettingInfo, Nothing, Nothing)
                        Else
                            ' The cell value is assigned without conversion, so each column's type
                            ' must match its property's type, or SetValue throws.
                            propertyInfo.SetValue(sh_ParameterSettingInfo, dr(propertyInfo.Name), Nothing)
                        End If
                    Next
                    sh_ParameterSettingList.Add(sh_ParameterSettingInfo)
                Next
                sh_ParameterSettingInfo = Nothing
                propertyInfoArr = Nothing
                Return sh_ParameterSettingList
            End If
        End Function

        ''' <summary>
        ''' Convert List of sh_ParameterSetting To DataTable
        ''' </summary>
        Public Shared Function ToDataTable(ByVal sh_ParameterSettingList As List(Of sh_ParameterSetting)) As DataTable
            Dim dr As DataRow
            Dim dt As DataTable
            Dim index As Integer
            Dim propertyInfoArr() As PropertyInfo
            Dim sh_ParameterSettingInfo As sh_ParameterSetting
            If sh_ParameterSettingList.Count = 0 Then
                Return Nothing
            Else
                ' Columns come from the first element's runtime type, and that same PropertyInfo
                ' list is used to read every later element.
                propertyInfoArr = sh_ParameterSettingList(0).[GetType]().GetProperties()
                dt = New DataTable()
                index = 0
                While index < propertyInfoArr.Length
                    Dim propertyInfo As PropertyInfo = propertyInfoArr(index)
                    ' For a generic property type such as Nullable(Of Integer), ToString gives
                    ' System.Nullable`1[System.Int32]. Taking the text from the first [ and
                    ' stripping the brackets leaves System.Int32, so the column gets the
                    ' underlying type, since a DataColumn cannot have a Nullable type.
                    If propertyInfo.PropertyType.IsGenericType Then
                        dt.Columns.Add(New DataColumn(propertyInfo.Name, System.Type.[GetType](propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dt.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                    End If
                    index = index + 1
                End While
                index = 0
                While index < sh_ParameterSettingList.Count
                    sh_ParameterSettingInfo = sh_ParameterSettingList(index)
                    dr = dt.NewRow()
                    For Each propertyInfo As PropertyInfo In propertyInfoArr
                        ' A property value of Nothing is stored as DBNull.Value, the DataTable
                        ' marker for a missing value.
                        If propertyInfo.GetValue(sh_ParameterSettingInfo, Nothing) Is Nothing Then
                            dr(propertyInfo.Name) = DBNull.Value
                        Else
                            dr(propertyInfo.Name) = propertyInfo.GetValue(sh_ParameterSettingInfo, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)
                    index = index + 1
                End While
                dr = Nothing
                propertyInfoArr = Nothing
                Return dt
            End If
        End Function


    End Class
End Namespace
