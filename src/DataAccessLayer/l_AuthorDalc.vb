Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
		''' This class is used to access data in the l_Author table.
		''' </summary>
	Public Class l_AuthorDalc

		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New()
		End Sub

		#Region " Insert Methods "

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <remarks>For identity or ReadOnly fields, do not pass in a value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author)
			Dim AuthorId As Decimal = 0
			Insert(l_author, Nothing, String.Empty, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param> 
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByVal connectionStringName As String)
			Dim AuthorId As Decimal = 0
			Insert(l_author, Nothing, connectionStringName, AuthorId )
		End Sub
		
		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="AuthorId">An output parameter that returns the value of the automatically incremented key.</param>
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByRef AuthorId As Decimal )
			Insert(l_author, Nothing, String.Empty, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="AuthorId">An output parameter that returns the value of the automatically incremented key.</param>
		''' <remarks>For identity or ReadOnly fields, do not pass in a value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByVal connectionStringName As String, ByRef AuthorId As Decimal )
			Insert(l_author, Nothing, connectionStringName, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <param name="transaction">A valid DbTransaction object</param> 
        ''' <param name="AuthorId">An output parameter that returns the value of the automatically incremented key.</param>
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByVal transaction As DbTransaction, ByRef AuthorId As Decimal )
			Insert(l_author, transaction, String.Empty, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <param name="transaction">A valid DbTransaction object</param> 
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByVal transaction As DbTransaction)
			Dim AuthorId As Decimal = 0
			Insert(l_author, transaction, String.Empty, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <param name="transaction">A valid DbTransaction object</param> 
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author , ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim AuthorId As Decimal = 0
			Insert(l_author, transaction, connectionStringName, AuthorId )
		End Sub

		''' <summary>
		''' Inserts a l_Author record into the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <param name="transaction">A valid DbTransaction object</param> 
        ''' <param name="AuthorId">An output parameter that returns the value of the automatically incremented key.</param>
		''' <remarks>For identity fields, pass in the appropriate value.</remarks>
		Public Shared Sub Insert(ByVal l_author As Model.l_Author	 , ByVal transaction As DbTransaction,  ByVal connectionStringName As String, ByRef AuthorId As Decimal )
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim objectName As String = "l_Author"
			Dim cmd As DbCommand
			Dim sql As New StringBuilder
			sql.Append("insert into " & objectName & "(")
			sql.Append("[AuthorName], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sql.Append(") values( ")
			sql.AppendFormat("{0}", db.BuildParameterName("AuthorName"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sql.Append(")")
            'Select Scope_Identity
            sql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sql.ToString())
			Dim o_AuthorName As Object = Nothing
			If Not l_author.AuthorName Is Nothing Then
				o_AuthorName = l_author.AuthorName
			Else
				o_AuthorName = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("AuthorName"), DbType.String, o_AuthorName)
			Dim o_CreatedBy As Object = Nothing
			If l_author.CreatedBy.HasValue Then
				o_CreatedBy = l_author.CreatedBy
			Else
				o_CreatedBy = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)
			Dim o_CreatedOn As Object = Nothing
			If l_author.CreatedOn.HasValue AndAlso l_author.CreatedOn.Value <> DateTime.MinValue Then
				o_CreatedOn = l_author.CreatedOn
			Else
				o_CreatedOn = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)
			Dim o_LastModifyBy As Object = Nothing
			If l_author.LastModifyBy.HasValue Then
				o_LastModifyBy = l_author.LastModifyBy
			Else
				o_LastModifyBy = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, o_LastModifyBy)
			Dim o_LastModifiedOn As Object = Nothing
			If l_author.LastModifiedOn.HasValue AndAlso l_author.LastModifiedOn.Value <> DateTime.MinValue Then
				o_LastModifiedOn = l_author.LastModifiedOn
			Else
				o_LastModifiedOn = DBNull.Value
			End If
			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_LastModifiedOn)
			Try
                'If the transaction is null then execute normally.
                If transaction Is Nothing Then
                    ' Execute the command and get the return value
                    AuthorId = CType(db.ExecuteScalar(cmd), Decimal)
                    'Else execute in the context of the supplied transaction.
                Else
                    AuthorId = CType(db.ExecuteScalar(cmd, transaction), Decimal)
                End If
			Catch ex As Exception
				Throw ex
			Finally
				'Explicitly close the connection is there is no transaction.
				'The connection is automatically closed if a transaction is used.
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Sub
		#End Region
		
        #Region " Update Methods "

		''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		Public Shared Function Update(ByVal l_author As Model.l_Author) As Integer
		    Return Update(l_author, Nothing, Nothing, string.Empty)
		End Function

        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="transaction">A valid DbTransaction object</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author, ByVal transaction As DbTransaction) As Integer
			Return Update(l_author, Nothing, transaction, string.Empty)
		End Function

        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="transaction">A valid DbTransaction object</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author, ByVal transaction As DbTransaction, ByVal connectionStringName As string) As Integer
			Return Update(l_author, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="criteria">A valid SQL where clause.</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author, ByVal criteria As String) As Integer
            Return Update(l_author, criteria, Nothing, string.Empty)
        End Function

        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="criteria">A valid SQL where clause.</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(l_author, criteria, Nothing, connectionStringName)
        End Function


        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="criteria">A valid SQL where clause.</param>
        ''' <param name="transaction">A valid DbTransaction object</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Update(l_author, criteria, transaction, string.Empty)
		End Function


        ''' <summary>
		''' Updates a l_Author record in the database.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
        ''' <param name="criteria">A valid SQL where clause.</param>
        ''' <param name="transaction">A valid DbTransaction object</param>
        Public Shared Function Update(ByVal l_author As Model.l_Author	, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			
			' Create the database objectName
			Dim objectName As String = "l_Author"
			           Dim cmd As DbCommand
			Dim sql As New StringBuilder()
			'Generate the Sql SET clause that sets the values in the record.
			If Not l_author.AuthorName Is Nothing Then
				If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
				sql.AppendFormat("AuthorName = {0}", db.BuildParameterName("AuthorName"))
			End If
			If l_author.CreatedBy.HasValue	 Then
				If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
				sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If l_author.CreatedOn.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
				sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If l_author.LastModifyBy.HasValue	 Then
				If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
				sql.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If l_author.LastModifiedOn.HasValue Then
				If Not String.IsNullOrEmpty(sql.ToString) Then sql.Append(", ")
				sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			If sql.Length = 0 Then
				Return 0
			End If

			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat("  where  AuthorId = {0}", db.BuildParameterName("AuthorId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If
			sql.Insert(0, "update l_Author set ")

			' Create the database object
			cmd = db.GetSqlStringCommand(sql.ToString())
			If Not l_author.AuthorName Is Nothing Then
				db.AddInParameter(cmd, db.BuildParameterName("AuthorName"), DbType.String, l_author.AuthorName)
			End If
			If l_author.CreatedBy.HasValue Then
				If l_author.CreatedBy.Value = Int32.MinValue Then
				     db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				Else
					  db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, l_author.CreatedBy)
				End If
			End If
			If l_author.CreatedOn.HasValue Then
				If l_author.CreatedOn.Value = DateTime.MinValue Then
				     db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				Else
					  db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, l_author.CreatedOn)
				End If
			End If
			If l_author.LastModifyBy.HasValue Then
				If l_author.LastModifyBy.Value = Int32.MinValue Then
				     db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				Else
					  db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, l_author.LastModifyBy)
				End If
			End If
			If l_author.LastModifiedOn.HasValue Then
				If l_author.LastModifiedOn.Value = DateTime.MinValue Then
				     db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				Else
					  db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, l_author.LastModifiedOn)
				End If
			End If
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("AuthorId"), DbType.Decimal, l_author.AuthorId)
			End If

			' Execute the query
			Try
				'If the transaction is null then execute normally.
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				'If the transaction is null else execute in the context of the supplied transaction.
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception
				Throw ex
			Finally
				'Explicitly close the connection is there is no transaction.
				'The connection is automatically closed if a transaction is used.
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
        End Function
#End Region
		
        #Region " Delete Methods "

		''' <summary>
		''' Deletes a l_Author record from the database by its primary key.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		Public Overloads Shared Function Delete(ByVal l_author As Model.l_Author	) As Integer
			Return Delete(l_author, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes a l_Author record from the database by its primary key.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		Public Overloads Shared Function Delete(ByVal l_author As Model.l_Author	, ByVal transaction As DbTransaction) As Integer
			Return Delete(l_author, Nothing, transaction, string.Empty)
		End Function

		''' <summary>
		''' Deletes a l_Author record from the database by its primary key.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		Public Overloads Shared Function Delete(ByVal l_author As Model.l_Author	, ByVal transaction As DbTransaction, ByVal connectionStringName As string) As Integer
			Return Delete(l_author, Nothing, transaction, connectionStringName)
		End Function
		
		''' <summary>
		''' Deletes l_Author records from the database that match the criteria.
		''' </summary>
		''' <param name="criteria">A valid SQL where clause.</param>
		Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
			Return Delete(Nothing, criteria, Nothing, string.Empty)
		End Function

		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function
		Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function
		
		''' <summary>
		''' Deletes a l_Author record from the database by its primary key or by the criteria.
		''' </summary>
		''' <param name="l_author">A l_Author object.</param>
		''' <param name="criteria">A valid SQL where clause.</param>
		Public Overloads Shared Function Delete(ByVal l_author As Model.l_Author	, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Create an instance of the  database objectName
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim objectName As String = "l_Author"
           
			Dim cmd As DbCommand
			Dim sql As New StringBuilder
			sql.AppendFormat("delete from {0}", objectName)
			If String.IsNullOrEmpty(criteria) Then
				sql.AppendFormat(" where AuthorId =  {0}", db.BuildParameterName("AuthorId"))
			Else
				sql.AppendFormat(" where {0}", criteria)
			End If

			' Create the db command object
			cmd = db.GetSqlStringCommand(sql.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(cmd, db.BuildParameterName("AuthorId"), DbType.Decimal, l_author.AuthorId)
			End If

			Try
				'If the transaction is null then execute normally.
				If transaction Is Nothing Then
					Return db.ExecuteNonQuery(cmd)
				'Else, execute in the context of the supplied transaction.
				Else
					Return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex As Exception	
				Throw ex
			Finally
				'Explicitly close the connection is there is no transaction.
				'The connection is automatically closed if a transaction is used.
				If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End Try
		End Function
        #End Region

		#Region " Retrieve Methods "
		
		Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Model.l_Author)
			Dim selectSql As String = "select * from l_Author"
			If Not String.IsNullOrEmpty(criteria) Then
				selectSql += " where " & criteria
			End If

			Dim db As Database 
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dataReader As DbDataReader = Nothing
			Try
				dataReader = CType(db.ExecuteReader(CommandType.Text, selectSql), DbDataReader)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex 
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
        End Function
         
        Public Overloads Shared Function Retrieve() As List(Of Model.l_Author)
            Return Retrieve(String.Empty, String.Empty)
        End Function
		
		Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Model.l_Author)
			Return Retrieve(criteria, string.Empty)
        End Function

       
		Public Overloads Shared Function RetrieveByKey(ByVal authorid As Decimal, ByVal connectionStringName As String) As Model.l_Author	
			Dim list As List(Of Model.l_Author	) = Retrieve(String.Format("AuthorId = {0}", authorid), connectionStringName)
			If list.Count = 0 Then
				Return Nothing
			End If
			Return list.Item(0)
		End Function

		Public Overloads Shared Function RetrieveByKey(ByVal authorid As Decimal) As Model.l_Author		
			Return RetrieveByKey(authorid, String.Empty)
        End Function
		
        Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Model.l_Author)		
			Dim objectList As New List(Of Model.l_Author)
			Dim obj As Model.l_Author	

			While dataReader.Read()
			    obj = New Model.l_Author	
			    If Not IsDBNull(dataReader("AuthorId"))Then 
					obj.AuthorId = CType(dataReader("AuthorId"), Decimal)
				End If
				If Not IsDBNull(dataReader("AuthorName"))Then 
					obj.AuthorName = CType(dataReader("AuthorName"), String)
				End If
				If Not IsDBNull(dataReader("CreatedBy"))Then 
					obj.CreatedBy = CType(dataReader("CreatedBy"), Int32)
				End If
				If Not IsDBNull(dataReader("CreatedOn"))Then 
					obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				If Not IsDBNull(dataReader("LastModifyBy"))Then 
					obj.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
				End If
				If Not IsDBNull(dataReader("LastModifiedOn"))Then 
					obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				objectList.Add(obj)
			End While
			Return objectList
		End Function
        
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Model.l_Author)
		       
			Dim dr As DataRow
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If
			Dim l_authorList As New List(Of Model.l_Author)
			Dim l_author As New Model.l_Author
		     
			Dim l_authorProperty() As Reflection.PropertyInfo = l_author.GetType.GetProperties()
			For intCounter As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(intCounter)

				l_author = New Model.l_Author

				For Each pi As Reflection.PropertyInfo In l_authorProperty
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(l_author, Nothing, Nothing)
					Else
						pi.SetValue(l_author, dr(pi.Name), Nothing)
					End If
				Next
				l_authorList.Add(l_author)
			Next

			' Perform some cleanup and return the list
			l_author = Nothing
			l_authorProperty = Nothing

			Return l_authorList
		End Function
		Public Shared Function ToDataTable(ByVal l_authorList As List(Of Model.l_Author)) As DataTable
			Dim dr As DataRow
			If l_authorList.Count = 0 Then
				Return Nothing
			End If
			Dim l_authorProperty() As Reflection.PropertyInfo = l_authorList(0).GetType().GetProperties()
			Dim dt As DataTable = New DataTable()
			For Each p As Reflection.PropertyInfo In l_authorProperty
				If p.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
				End If
			Next
			For intCounter As Integer = 0 To l_authorList.Count - 1
				Dim row As Model.l_Author = l_authorList(intCounter)
				dr = dt.NewRow()
				For Each p As Reflection.PropertyInfo In l_authorProperty
					If p.GetValue(row, Nothing) Is Nothing Then
						dr(p.Name) = DBNull.Value
					Else
						dr(p.Name) = p.GetValue(row, Nothing)
					End If
				Next
				dt.Rows.Add(dr)
			Next

			' Perform some cleanup and return the table
			dr = Nothing
			l_authorProperty = Nothing

			Return (dt)
        End Function
		#End Region		
    End Class
End Namespace
