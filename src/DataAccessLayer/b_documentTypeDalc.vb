Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection

Imports Pelravia.Bank.Model
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Namespace DataAccessLayer
	''' <summary>
	''' Maps b_documentType model objects to and from the b_documentType table using Enterprise
	''' Library Database commands built as SQL text. Each Insert, Update and Delete overload
	''' forwards to one four-argument worker. That worker picks the database (the named connection
	''' string, or ConfigManager.ConnectionStringName when the name is empty), builds the statement
	''' from provider-specific parameter names, and runs it on its own connection or inside a
	''' caller's DbTransaction. Retrieve and RetrieveByKey read rows through an IDataReader that
	''' BuildList turns into model objects. ToListOfObjects and ToDataTable convert between lists
	''' and DataTables by reflecting over the model's public properties. Nothing is kept between
	''' calls; each database call creates its own Database and command.
	''' </summary>
	Public Class b_documentTypeDalc

#Region "insert"

		''' <summary>
		''' Overloads that take no ByRef id pass a throwaway local, so the key generated by the
		''' insert is discarded; pass documentTypeId ByRef to get it back.
		''' </summary>
		Overloads Public Shared Sub Insert(ByVal b_documenttype as b_documentType)

			Dim documentTypeId as Integer = 0
			Insert(b_documenttype , Nothing, String.Empty, documentTypeId)
		End Sub

		Overloads Public Shared sub Insert(ByVal b_documenttype as b_documentType, ByVal connectionStringName as String)

			Dim documentTypeId as Integer = 0
			Insert(b_documenttype , Nothing, connectionStringName, documentTypeId)
		End Sub

		''' <summary>
		''' The caller's variable receives the new key through the ByRef chain down to the worker
		''' overload.
		''' </summary>
		Overloads Public Shared sub Insert(ByVal b_documenttype as b_documentType, ByRef documentTypeId as Integer)

			Insert(b_documenttype ,Nothing, String.Empty, documentTypeId)
		End Sub

		Overloads Public Shared sub Insert(ByVal b_documenttype as b_documentType, ByVal connectionStringName as String, ByRef documentTypeId as Integer)

			Insert(b_documenttype ,Nothing, connectionStringName, documentTypeId)
		End Sub

		''' <summary>
		''' Passing String.Empty as the connection name makes the worker use
		''' ConfigManager.ConnectionStringName. With a transaction, the command runs on that
		''' transaction's connection.
		''' </summary>
		Overloads Public Shared sub Insert(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction , ByRef documentTypeId as Integer)

			Insert(b_documenttype , transaction, String.Empty, documentTypeId)
		End Sub


		Overloads Public Shared  sub Insert(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction, ByVal connectionStringName as String)

			Dim documentTypeId as Integer = 0
			Insert(b_documenttype ,transaction, connectionStringName, documentTypeId)
		End Sub

		Overloads Public Shared  sub Insert(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction)

			Dim documentTypeId as Integer = 0
			Insert(b_documenttype ,transaction, String.Empty, documentTypeId)
		End Sub


		''' <summary>
		''' This method inserts a record into the b_documentType table.
		''' </summary>
		''' <param name="b_documenttype">Model object having information to be inserted.</param>
		Overloads Public Shared Sub Insert(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction, ByVal connectionStringName as String, ByRef documentTypeId as Integer)

			' An empty or Nothing connectionStringName selects the configured default. Any other
			' value must name a connection string that DatabaseFactory can resolve.
			Dim db As Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd As DbCommand
			Dim obj as Object

			Dim sb as new StringBuilder()
			' The key column documentTypeId is not in the column list; its value comes from the
			' database and is read back through scope_identity.
			sb.Append("insert into b_documentType(")
			sb.Append("[Code], [Name], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [IsAddressProof], [TypeId]")
			sb.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix. The same call is used when
			' adding each parameter below, so the placeholder in the SQL and the parameter name
			' always match.
			sb.AppendFormat("{0}", db.BuildParameterName("Code"))
			sb.AppendFormat(",{0}", db.BuildParameterName("Name"))
			sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
			sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			sb.AppendFormat(",{0}", db.BuildParameterName("IsAddressProof"))
			sb.AppendFormat(",{0}", db.BuildParameterName("TypeId"))
			sb.Append(")")
			' Putting select scope_identity() in the same batch makes ExecuteScalar return the
			' identity created by this insert, not one made by other sessions or triggers.
			sb.Append(" select scope_identity()")

			cmd = db.GetSqlStringCommand(sb.ToString())

			' Every column follows one rule: a Nothing string or an empty Nullable is sent as
			' DBNull.Value. Unlike Update, the Int32.MinValue and DateTime.MinValue values get no
			' special handling here and are stored as given.
			if b_documenttype.Code IsNot Nothing then
				obj = b_documenttype.Code
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("Code"), dbType.String, obj)

			if b_documenttype.Name IsNot Nothing then
				obj = b_documenttype.Name
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("Name"), dbType.String, obj)

			if b_documenttype.CreatedBy.HasValue then
				obj = b_documenttype.CreatedBy
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), dbType.int32, obj)

			if b_documenttype.CreatedOn.HasValue then
				obj = b_documenttype.CreatedOn
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), dbType.DateTime, obj)

			if b_documenttype.LastModifiedBy.HasValue then
				obj = b_documenttype.LastModifiedBy
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), dbType.int32, obj)

			if b_documenttype.LastModifiedOn.HasValue then
				obj = b_documenttype.LastModifiedOn
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), dbType.DateTime, obj)

			' IsAddressProof is sent as a Boolean parameter; an unset value becomes NULL, not
			' False.
			if b_documenttype.IsAddressProof.HasValue then
				obj = b_documenttype.IsAddressProof
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("IsAddressProof"), dbType.Boolean, obj)

			if b_documenttype.TypeId.HasValue then
				obj = b_documenttype.TypeId
			else
				obj = DBNull.Value
			end if

			db.AddInParameter(cmd, db.BuildParameterName("TypeId"), dbType.int32, obj)

			Try
                If transaction Is Nothing Then
                    ' scope_identity comes back as a numeric scalar, which CInt converts into the
                    ' Integer key written to the ByRef argument.
                    documentTypeId = CInt(db.ExecuteScalar(cmd))
                Else
                    documentTypeId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
			Catch ex as Exception
				Throw ex
			Finally
				' The connection is closed here only when this method ran the command itself. With
				' a transaction, the connection belongs to the caller and must stay open until
				' they commit or roll back.
				If transaction is Nothing Then
					If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
						cmd.Connection.Close()
					End If
				End If
			End Try
		End Sub
#End Region

#Region "update"

		''' <summary>
		''' Passing Nothing as criteria means the worker matches on b_documenttype.documentTypeId,
		''' so that key must be set on the model.
		''' </summary>
		Overloads Public Shared function Update(ByVal b_documenttype as b_documentType) as Int32

			return Update(b_documenttype, Nothing, Nothing, String.Empty)

		End Function

		Overloads Public Shared function Update(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction) as Int32

			return Update(b_documenttype, Nothing, transaction, String.Empty)
		End Function

		Overloads Public Shared function Update(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Int32

			return Update(b_documenttype, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' With a criteria string, the text after "where" is used as given, and the model's
		''' documentTypeId is ignored. One update can change every matching row.
		''' </summary>
		Overloads Public Shared function Update(ByVal b_documenttype as b_documentType, ByVal criteria as String) as Int32

			return Update(b_documenttype, criteria, Nothing, String.Empty)
		End Function

		Overloads Public Shared function Update(ByVal b_documenttype as b_documentType, ByVal criteria as String, ByVal connectionStringName as String) as Int32

			return Update(b_documenttype, criteria, Nothing, connectionStringName)
		End Function

		Overloads public shared function Update(ByVal b_documenttype as b_documentType, ByVal criteria as String, ByVal transaction as DbTransaction) as Int32

			return Update(b_documenttype, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method updates a record in the b_documentType table.
		''' </summary>
		''' <param name="b_documenttype">Model object having information to be updated.</param>
		Overloads public shared function Update(ByVal b_documenttype as b_documentType, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Int32

			dim db as Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd as DbCommand

			' The SET list is built only from fields that carry a value: a non-Nothing string or a
			' Nullable with HasValue. Unset fields keep their stored values. Each branch adds ", "
			' only when sb already has text, so the first assignment has no leading comma.
			Dim sb as New StringBuilder()
			if b_documenttype.Code isnot nothing then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("Code = {0}", db.BuildParameterName("Code"))
			End If
			if b_documenttype.Name isnot nothing then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
			End If
			if b_documenttype.CreatedBy.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			if b_documenttype.CreatedOn.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			if b_documenttype.LastModifiedBy.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
			End If
			if b_documenttype.LastModifiedOn.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If
			if b_documenttype.IsAddressProof.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("IsAddressProof = {0}", db.BuildParameterName("IsAddressProof"))
			End If
			if b_documenttype.TypeId.HasValue then
				if not string.isnullorempty(sb.ToString()) then
					sb.Append(", ")
				End If
				sb.AppendFormat("TypeId = {0}", db.BuildParameterName("TypeId"))
			End If

			' When no field is set, there is nothing to update, so the method returns 0 without
			' opening a connection or running a command.
			If sb.Length = 0 Then
				Return 0
			End If

			if string.IsNullOrEmpty(criteria) then
				' Example: with only Name and TypeId set and no criteria, and "@" as the prefix,
				' the final text is "update b_documentType set Name = @Name, TypeId = @TypeId
				' where  documentTypeId = @documentTypeId".
				sb.AppendFormat("  where  documentTypeId = {0}", db.BuildParameterName("documentTypeId"))
			else
				sb.AppendFormat(" where {0}", criteria)
			End If

			' The "update ... set" prefix goes in front only after the early return, so the
			' empty-field check above tests just the SET list.
			sb.Insert(0, "update b_documentType set ")
			cmd = db.GetSqlStringCommand(sb.ToString())

			' Parameters are added under the same conditions used to build the SET list, so every
			' placeholder in the SQL has a matching parameter.
			if b_documenttype.Code isnot nothing then
				db.AddInParameter(cmd, db.BuildParameterName("Code"), dbType.String, b_documenttype.Code)
			End If
			if b_documenttype.Name isnot nothing then
				db.AddInParameter(cmd, db.BuildParameterName("Name"), dbType.String, b_documenttype.Name)
			End If
			if b_documenttype.CreatedBy isnot nothing then
				' Because a Nothing value leaves a column out of the SET list, Int32.MinValue
				' serves as the marker that writes NULL. For example, CreatedBy = Int32.MinValue
				' sends DBNull.Value, which clears the column.
				if b_documenttype.CreatedBy.Value = Int32.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), dbType.int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), dbType.int32, b_documenttype.CreatedBy)
				end if
			End If
			if b_documenttype.CreatedOn isnot nothing then
				' DateTime.MinValue is the NULL marker for date columns, following the same rule
				' as the integer columns.
				if b_documenttype.CreatedOn.value = DateTime.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), dbType.DateTime, DBNULL.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), dbType.DateTime, b_documenttype.CreatedOn)
				end if
			End If
			if b_documenttype.LastModifiedBy isnot nothing then
				if b_documenttype.LastModifiedBy.Value = Int32.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), dbType.int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), dbType.int32, b_documenttype.LastModifiedBy)
				end if
			End If
			if b_documenttype.LastModifiedOn isnot nothing then
				if b_documenttype.LastModifiedOn.value = DateTime.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), dbType.DateTime, DBNULL.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), dbType.DateTime, b_documenttype.LastModifiedOn)
				end if
			End If
			' IsAddressProof has no NULL marker, so this method can set it to True or False but
			' cannot clear it.
			if b_documenttype.IsAddressProof.HasValue then
				db.AddInParameter(cmd, db.BuildParameterName("IsAddressProof"), dbType.Boolean, b_documenttype.IsAddressProof)
			End If
			if b_documenttype.TypeId isnot nothing then
				if b_documenttype.TypeId.Value = Int32.MinValue then
					db.AddInParameter(cmd, db.BuildParameterName("TypeId"), dbType.int32, DBNull.Value)
				Else
					db.AddInParameter(cmd, db.BuildParameterName("TypeId"), dbType.int32, b_documenttype.TypeId)
				end if
			End If

			' For Where Clause
			If String.IsNullOrEmpty(criteria) then
				' The key parameter is added only when the default where clause was built. A
				' caller-supplied criteria string has no documentTypeId placeholder.
				db.AddInParameter(cmd, db.BuildParameterName("documentTypeId"), dbType.Int32 , b_documenttype.documentTypeId)
			End If

			try
				If transaction Is Nothing then
					' Returns the number of rows affected as reported by ExecuteNonQuery. 0 means
					' no row matched the key or criteria.
					return db.ExecuteNonQuery(cmd)
				Else
					return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex as Exception
				Throw ex
			Finally
				if transaction is nothing then
					if cmd.Connection isnot nothing andalso cmd.Connection.State = ConnectionState.Open then
						cmd.Connection.Close()
					End If
				End if

			End Try

		End function

#End Region

#Region "delete"

		''' <summary>
		''' Deletes by primary key: only documentTypeId needs to be set on the model.
		''' </summary>
		Overloads Public Shared function Delete(ByVal b_documenttype as b_documentType) as Int32

			return Delete(b_documenttype, Nothing, Nothing, String.Empty)
		End Function


		Overloads Public Shared function Delete(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction) as Int32

			return Delete(b_documenttype, Nothing, transaction, string.Empty)
		End Function

		Overloads Public Shared function Delete(ByVal b_documenttype as b_documentType, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Int32

			return delete(b_documenttype, nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' The criteria overloads pass Nothing as the model, so they depend on a non-empty criteria
		''' string. With an empty string, the worker would read documentTypeId from Nothing.
		''' </summary>
		Overloads Public Shared function Delete(ByVal criteria as String) as Int32

			return Delete(nothing, criteria, Nothing, String.Empty)
		End Function

		Overloads Public Shared function Delete(ByVal criteria as String, ByVal connectionStringName as String) as Int32

			return Delete(nothing, criteria, Nothing, connectionStringName)
		End Function

		Overloads Public Shared function Delete(ByVal criteria as String, ByVal transaction as DbTransaction) as Int32

			return Delete(nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' This method deletes a record from the b_documentType table by primary key or by criteria.
		''' </summary>
		''' <param name="b_documenttype">Model object having Information to be Deleted - Only Primary Key property needs to be set.</param>
		Overloads Public Shared function Delete(ByVal b_documenttype as b_documentType, ByVal criteria as String, ByVal transaction as DbTransaction, ByVal connectionStringName as String) as Int32

			dim db as Database

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim cmd as DbCommand

			Dim sb as New StringBuilder()
			sb.AppendFormat("delete from b_documentType")
			' An empty criteria string deletes the single row whose key matches the model.
			' Otherwise the criteria text is used as the whole where clause.
			If string.IsNullOrEmpty(criteria) then
				sb.AppendFormat(" where documentTypeId =  {0}" , db.BuildParameterName("documentTypeId"))
			else
				sb.AppendFormat(" where {0}", criteria)
			End If
			cmd = db.GetSqlStringCommand(sb.ToString())

			' For Where Clause
			If String.IsNullOrEmpty(criteria) then
				' This line reads the model, so the model may be Nothing only when criteria is
				' given.
				db.AddInParameter(cmd, db.BuildParameterName("documentTypeId"), dbType.Int32 , b_documenttype.documentTypeId)
			End If

			try
				If transaction Is Nothing then
					return db.ExecuteNonQuery(cmd)
				Else
					return db.ExecuteNonQuery(cmd, transaction)
				End If
			Catch ex as Exception
				Throw ex
			Finally
				' The same connection rule as Insert and Update applies: close only a connection
				' this method opened, and leave a caller's transaction connection open.
				if transaction is nothing then
					if cmd.Connection isnot nothing andalso cmd.Connection.State = ConnectionState.Open then
						cmd.Connection.Close()
					End If
				End if
			End Try

		End function

#End Region


#Region "select" 

		''' <summary>
		''' This method retrieves records from the b_documentType table matching the given criteria.
		''' </summary>
		Overloads Public Shared Function Retrieve(ByVal criteria as string, ByVal connectionStringName as String) as List(Of b_documentType)

			dim db as Database
			Dim dataReader as IdataReader
			' The criteria string is joined to the query as raw SQL text, not as a parameter. An
			' empty or Nothing criteria returns every row.
			Dim qry as String = "select * from b_documentType"

			If not string.IsNullOrEmpty(criteria) then
				qry = qry & " where " & criteria
			End If

			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			dataReader = nothing

			Try
				' The reader is returned by the Database object and closed in Finally after
				' BuildList has read it to the end, even if mapping throws.
				dataReader = db.ExecuteReader(CommandType.Text, qry)
				Return BuildList(dataReader)
			Catch ex as Exception
				Throw ex
			Finally
				If (Not dataReader Is Nothing) AndAlso Not dataReader.IsClosed Then
					dataReader.Close
				End If
			End Try
		End Function

		''' <summary>
		''' This method retrieves all records from the b_documentType table.
		''' </summary>
		Overloads Public Shared Function Retrieve() as List(Of b_documentType)
			' Passing empty strings for both arguments gives an unfiltered select on the default
			' connection.
			Return Retrieve(string.Empty, string.Empty)
		End Function

		''' <summary>
		''' This method retrieves records from the b_documentType table matching the given criteria.
		''' </summary>
		Overloads Public Shared Function Retrieve(ByVal criteria as string) as List(Of b_documentType)

			return Retrieve(criteria, string.Empty)
		End Function

		''' <summary>
		''' This method retrieves a record from the b_documentType table by primary key.
		''' </summary>
		Overloads Public Shared Function RetrieveByKey(ByVal documenttypeid as Integer, byVal connectionStringName as String) as b_documentType

			dim alist as List(Of b_documentType)

			' The integer key is written straight into the criteria text. For example, key 7
			' produces the query "select * from b_documentType where documentTypeId = 7".
			alist = Retrieve(string.Format("documentTypeId = {0}", documenttypeid), connectionStringName)
			' A missing key gives Nothing rather than an empty object. If several rows matched,
			' only the first one read would be returned.
			If alist.Count = 0 Then
				Return Nothing
			Else
				Return alist(0)
			End If

		End Function

		''' <summary>
		''' This method retrieves a record from the b_documentType table by primary key.
		''' </summary>
		Overloads Public Shared Function RetrieveByKey(ByVal documenttypeid as Integer) as b_documentType

			Return RetrieveByKey(documenttypeid, string.Empty)
		End Function

		''' <summary>
		''' This method builds a list of Model objects given a datareader.
		''' </summary>
		''' <param name="dataReader">IDataReader having records to be fetched from table.</param>
		Private Shared function BuildList(ByVal dataReader as IDataReader) as List(Of b_documentType)

			Dim alist as New List(Of b_documentType)
			Dim a_b_documentType as b_documentType

			' Each row becomes a new model. Columns are read by name, so the result set must
			' include every column used here, or the reader indexer throws.
			While dataReader.Read()
				a_b_documentType = new b_documentType()

				' A DBNull column leaves its property at the default of a new b_documentType.
				' Properties keep that default rather than being set explicitly.
				if not IsDbNull(dataReader("documentTypeId")) then
					a_b_documentType.documentTypeId = CType(dataReader("documentTypeId"), Integer)
				End If
				if not IsDbNull(dataReader("Code")) then
					a_b_documentType.Code = CType(dataReader("Code"), String)
				End If
				if not IsDbNull(dataReader("Name")) then
					a_b_documentType.Name = CType(dataReader("Name"), String)
				End If
				if not IsDbNull(dataReader("CreatedBy")) then
					a_b_documentType.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If
				if not IsDbNull(dataReader("CreatedOn")) then
					a_b_documentType.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If
				if not IsDbNull(dataReader("LastModifiedBy")) then
					a_b_documentType.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If
				if not IsDbNull(dataReader("LastModifiedOn")) then
					a_b_documentType.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If
				if not IsDbNull(dataReader("IsAddressProof")) then
					a_b_documentType.IsAddressProof = CType(dataReader("IsAddressProof"), Boolean)
				End If
				if not IsDbNull(dataReader("TypeId")) then
					a_b_documentType.TypeId = CType(dataReader("TypeId"), Integer)
				End If

				alist.Add(a_b_documentType)

			End While

			return alist

		End Function

#End Region

#Region "ToListOfObjects"
		''' <summary>
		''' This Method Returns List(Of b_documentType) for given DataTable
		''' </summary>
		''' <param name="dt">DataTable to Process</param>
		''' <returns>List(Of b_documentType)</returns>
		''' <remarks>For Each DataRow dr in DataTable.Rows ,creates an object of b_documentType.</remarks>
		Public Shared Function ToListOfObjects(ByVal dt as DataTable) As List(Of b_documentType)
			' An empty table returns Nothing rather than an empty list, so callers must check for
			' Nothing before using the result.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End IF
			Dim b_documenttypeList as List(Of b_documentType) = New List(Of b_documentType)()
			Dim b_documenttype as b_documentType = New b_documentType()
			' This first instance exists only to get the property list. The list is fetched once
			' and reused for every row.
			dim props1 As PropertyInfo() = (b_documenttype.[GetType]().GetProperties())
			Dim dr as DataRow
			For i As Integer = 0 To dt.Rows.Count - 1
				dr = dt.Rows(i)
				b_documenttype = New b_documentType()
				For Each prop As PropertyInfo In props1
					' Every public property of b_documentType must have a DataTable column with
					' the same name, or the row indexer throws. Values are assigned as stored, so
					' each column's type must fit its property.
					If dr(prop.Name) Is DBNull.Value Then
						' DBNull is converted to Nothing, so a Nullable property ends up without a
						' value and a String property ends up Nothing.
						prop.SetValue(b_documenttype,  Nothing, Nothing)
					Else
						prop.SetValue( b_documenttype, dr(prop.Name), Nothing)
					End If
				Next
				b_documenttypeList.Add(b_documenttype)
			Next
			b_documenttype=nothing
			props1=nothing
			Return b_documenttypeList
		End Function
#End Region

#Region "ToDataTable"
		''' <summary>
		''' This Method Returns DataTable for given List of b_documentType
		''' </summary>
		''' <param name="b_documenttypeList">List of b_documentType to Process</param>
		''' <returns>DataTable</returns>
		''' <remarks>Creates DataTable with the column Names same as the property names of b_documentType.
		''' Then for each item in the List(Of b_documentType) , adds a row in the DataTable.</remarks>
		Public Shared Function ToDataTable(ByVal b_documenttypeList as List(Of b_documentType)) As DataTable
			' An empty list returns Nothing instead of a table with columns and no rows. The
			' column layout is taken from the first item's runtime type.
			If b_documenttypeList.Count = 0 Then
				Return Nothing
			End IF
			dim props As PropertyInfo() = b_documenttypeList(0).GetType().GetProperties()
			Dim dt as DataTable = New DataTable()
			Dim b_documenttype as b_documentType
			Dim dr as DataRow
			For i As Integer = 0 To props.Length - 1
				Dim [property] As PropertyInfo = props(i)
				' DataColumn does not accept Nullable types, so a generic property type is reduced
				' to its type argument. For example, "System.Nullable`1[System.Int32]" is cut from
				' "[" to "[System.Int32]", then the brackets are stripped to leave "System.Int32".
				' That name is resolved without throwing and ignoring case.
				If [property].PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(([property].Name), Type.GetType([property].PropertyType.ToString().Substring(([property].PropertyType.ToString().IndexOf("[")) ).Replace("[","").Replace("]",""), false, true )))
				Else
					dt.Columns.Add(New DataColumn(([property].Name), [property].PropertyType))
				End If
			Next
			For i As Integer = 0 To b_documenttypeList.Count - 1
				b_documenttype = b_documenttypeList(i)
				dr = dt.NewRow()
				For j As Integer = 0 To props.Length - 1
					Dim [property] As PropertyInfo = props(j)
					' A property that returns Nothing is stored as DBNull.Value, because a DataRow
					' cannot hold Nothing as a value.
					If ([property].GetValue(b_documenttype,Nothing) Is Nothing) Then
						dr([property].Name) = DBNull.Value
					Else
						dr([property].Name) = [property].GetValue(b_documenttype,Nothing)
					End If
				Next
				' A row joins the table only after all of its columns are filled, so each list
				' item adds exactly one row, in list order.
				dt.Rows.Add(dr)
			Next
			dr=nothing
			props=nothing
			Return dt
		End Function
#End Region
		

	End Class

End Namespace
