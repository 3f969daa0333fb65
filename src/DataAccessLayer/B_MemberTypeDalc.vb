Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
 Namespace DataAccessLayer
''' <summary>
''' Stateless set of Shared methods that read and write b_MemberType rows. Every Insert, Update and
''' Delete overload fills in defaults and forwards to the one overload taking all arguments. An
''' empty or Nothing connection string name falls back to ConfigManager.ConnectionStringName, and a
''' Nothing transaction lets the Enterprise Library Database open and close its own connection.
''' Retrieve returns entities built by BuildList, while ToListOfObjects and ToDataTable convert
''' between entity lists and DataTables by reflection.
''' </summary>
Public Class b_MemberTypeDalc
	'Inserts a record into the b_MemberType table.
#Region "Insert Methods"
		''' <summary>
		''' Overloads without a ByRef MemberId still run the identity query; the local MemberId just
		''' receives the new key and is dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal b_membertype As b_MemberType)
            Dim MemberId As Integer = 0

			Insert(b_membertype, Nothing, String.Empty, MemberId)
		End Sub

		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal connectionStringName As String)
            Dim MemberId As Integer = 0

			Insert(b_membertype, Nothing, connectionStringName, MemberId)
		End Sub

		''' <summary>
		''' Returns the generated MemberId to the caller through the ByRef argument.
		''' </summary>
		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByRef MemberId As Integer)
			Insert(b_membertype, Nothing, String.Empty, MemberId)
		End Sub


		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal connectionStringName As String, ByRef MemberId As Integer)
			Insert(b_membertype, Nothing, connectionStringName, MemberId)
		End Sub

		''' <summary>
		''' When a transaction is given, the command runs on the transaction's connection and inside
		''' it, so the insert commits or rolls back with the caller's other work.
		''' </summary>
		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction, ByRef MemberId As Integer)
			Insert(b_membertype, transaction, String.Empty, MemberId)
		End Sub

		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim MemberId As Integer = 0
			Insert(b_membertype, transaction, connectionStringName, MemberId)
		End Sub

        Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction)
            Dim MemberId As Integer = 0


            Insert(b_membertype, transaction, String.Empty, MemberId)
        End Sub

		''' <summary>
		''' Builds a parameterized insert for every column except MemberId and appends select
		''' scope_identity() in the same batch, so ExecuteScalar returns the identity generated by
		''' this insert; CInt converts that value into MemberId. All five parameters are always
		''' added, whether or not the property is set.
		''' </summary>
		Public Shared Sub Insert(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MemberId As Integer)
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			Dim dbCommand As DbCommand

			Dim command As New StringBuilder
			command.Append("insert into b_MemberType(")
			command.Append("[MemberName], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			command.Append(") values( ")
			' BuildParameterName adds the provider's parameter prefix, giving @MemberName on SQL
			' Server. The same call is used when the parameter is added, so the placeholder and
			' parameter names match.
			command.AppendFormat("{0}", db.BuildParameterName("MemberName"))
			command.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
			command.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
			command.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
			command.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
			command.Append(")")
			command.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(command.ToString())
            Dim objValue As Object

			' A property left as Nothing is sent as DBNull, so the column is stored as NULL.
			' Unlike Update, Int32.MinValue and DateTime.MinValue are written as ordinary values
			' here, not turned into NULL.
			If b_membertype.MemberName IsNot Nothing Then
				objValue = b_membertype.MemberName
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("MemberName"), System.Data.DbType.[String], objValue)

			If b_membertype.CreatedBy IsNot Nothing Then
				objValue = b_membertype.CreatedBy
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.[Int32], objValue)

			If b_membertype.CreatedOn IsNot Nothing Then
				objValue = b_membertype.CreatedOn
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.[DateTime], objValue)

			If b_membertype.LastModifyBy IsNot Nothing Then
				objValue = b_membertype.LastModifyBy
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), System.Data.DbType.[Int32], objValue)

			If b_membertype.LastModifiedOn IsNot Nothing Then
				objValue = b_membertype.LastModifiedOn
			Else
				objValue = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.[DateTime], objValue)


			' Without a transaction the Database object opens a connection for this call; with
			' one, it uses the transaction's connection.
			Try
				If transaction Is Nothing Then
					MemberId = CInt(db.ExecuteScalar(dbCommand))
				Else
					MemberId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' A connection is closed only when no transaction was passed; a caller-supplied
				' transaction keeps its connection open so later commands and the commit can still
				' use it.
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Sub
#End Region

#Region "Update Methods"

		''' <summary>
		''' Overloads without criteria update the single row whose MemberId equals
		''' b_membertype.MemberId.
		''' </summary>
		Public Shared Function Update(ByVal b_membertype As b_MemberType) As Int32
			Return Update(b_membertype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction) As Int32
			Return Update(b_membertype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Return Update(b_membertype, Nothing, transaction, connectionStringName)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal criteria As String) As Int32
			Return Update(b_membertype, criteria, Nothing, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal criteria As String, ByVal connectionStringName As String) As Int32
			Return Update(b_membertype, criteria, Nothing, connectionStringName)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
			Return Update(b_membertype, criteria, transaction, String.Empty)
		End Function

		Public Shared Function Update(ByVal b_membertype As b_MemberType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim updateFields As New StringBuilder

			If b_membertype.MemberName IsNot Nothing Then
				' A comma is added only once some assignment is already present, so the first
				' assignment has none.
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("MemberName = {0}", db.BuildParameterName("MemberName"))
			End If
			If b_membertype.CreatedBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			End If
			If b_membertype.CreatedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			End If
			If b_membertype.LastModifyBy IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			End If
			If b_membertype.LastModifiedOn IsNot Nothing Then
				If Not String.IsNullOrEmpty(updateFields.ToString()) Then
					updateFields.Append(", ")
				End If
				updateFields.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			End If

			' With every property Nothing there is nothing to set, so 0 is returned and no command
			' is run.
			If updateFields.Length = 0 Then
				Return 0
			End If

			' A caller-supplied criteria string is placed verbatim after where and gets no
			' parameters of its own; it replaces the MemberId match entirely.
			If String.IsNullOrEmpty(criteria) Then
				updateFields.AppendFormat("  where  MemberId = {0}", db.BuildParameterName("MemberId"))
			Else
				updateFields.AppendFormat(" where {0}", criteria)
			End If

			updateFields.Insert(0, "update b_MemberType set ")
			dbCommand = db.GetSqlStringCommand(updateFields.ToString())
			' Parameters are added under the same conditions as the SET clauses above, so each
			' placeholder in the SQL has exactly one matching parameter.
			If b_membertype.MemberName IsNot Nothing Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MemberName"), System.Data.DbType.[String], b_membertype.MemberName)

			End If
			If b_membertype.CreatedBy IsNot Nothing Then
				' Int32.MinValue is the sentinel for clearing the column to NULL, since Nothing
				' already means leave unchanged.
				If b_membertype.CreatedBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.[Int32], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), System.Data.DbType.[Int32], b_membertype.CreatedBy)
				End If

			End If
			If b_membertype.CreatedOn IsNot Nothing Then
				If b_membertype.CreatedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.[DateTime], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), System.Data.DbType.[DateTime], b_membertype.CreatedOn)
				End If

			End If
			If b_membertype.LastModifyBy IsNot Nothing Then
				If b_membertype.LastModifyBy.Value = Int32.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), System.Data.DbType.[Int32], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), System.Data.DbType.[Int32], b_membertype.LastModifyBy)
				End If

			End If
			If b_membertype.LastModifiedOn IsNot Nothing Then
				If b_membertype.LastModifiedOn.Value = DateTime.MinValue Then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.[DateTime], DBNull.Value)
				Else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), System.Data.DbType.[DateTime], b_membertype.LastModifiedOn)
				End If

			End If
			' MemberId is bound only for the default where clause; with custom criteria no
			' MemberId placeholder exists in the SQL.
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), System.Data.DbType.[Int32], b_membertype.MemberId)
			End If

			Try
				Dim recordsAffected As Integer

				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If

				' Number of rows changed: 0 when no row matched, and possibly more than 1 when
				' criteria match several rows.
				Return recordsAffected
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Delete Methods"

		''' <summary>
		''' Entity overloads delete by b_membertype.MemberId; criteria overloads pass Nothing for
		''' the entity and must therefore supply non-empty criteria.
		''' </summary>
		Public Shared Function Delete(ByVal b_membertype As b_MemberType) As Integer
			Return Delete(b_membertype, Nothing, Nothing, String.Empty)
		End Function

		Public Shared Function Delete(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction) As Integer
			Return Delete(b_membertype, Nothing, transaction, String.Empty)
		End Function

		Public Shared Function Delete(ByVal b_membertype As b_MemberType, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Delete(b_membertype, Nothing, transaction, connectionStringName)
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
		''' With empty criteria the statement matches on MemberId, and b_membertype must not be
		''' Nothing, since its MemberId is read to bind the parameter; a Nothing entity there raises
		''' NullReferenceException. Non-empty criteria are inserted verbatim and the entity is not
		''' read. Returns the number of rows deleted.
		''' </summary>
		Public Shared Function Delete(ByVal b_membertype As b_MemberType, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Dim db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand

			Dim deleteSql As New StringBuilder
			deleteSql.AppendFormat("delete from b_MemberType")
			If String.IsNullOrEmpty(criteria) Then
				deleteSql.AppendFormat(" where MemberId =  {0}", db.BuildParameterName("MemberId"))
			Else
				deleteSql.AppendFormat(" where {0}", criteria)
			End If

			dbCommand = db.GetSqlStringCommand(deleteSql.ToString())
			If String.IsNullOrEmpty(criteria) Then
				db.AddInParameter(dbCommand, db.BuildParameterName("MemberId"), System.Data.DbType.[Int32], b_membertype.MemberId)
			End If

			Try
				Dim recordsAffected As Integer

				If transaction Is Nothing Then
					recordsAffected = db.ExecuteNonQuery(dbCommand)
				Else
					recordsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				End If
				

				Return recordsAffected
			Catch ex As Exception
				Throw ex
			Finally
				If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End Try
		End Function
#End Region

#Region "Retrieve Methods"

		''' <summary>
		''' Runs select * with the criteria, if any, as the where clause text, so empty criteria
		''' return every row. BuildList reads the whole reader before it is closed in Finally, which
		''' also runs when reading fails.
		''' </summary>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_MemberType)
			Dim db As Database
			Dim dataReader As IDataReader
			Dim sql As String = "select * from b_MemberType"
			If Not String.IsNullOrEmpty(criteria) Then
				sql = sql & " where " & criteria
			End If
			If String.IsNullOrEmpty(connectionStringName) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If
			dataReader = Nothing
			Try
				dataReader = db.ExecuteReader(CommandType.Text, sql)
				Return BuildList(dataReader)
			Catch ex As Exception
				Throw ex
			Finally
				If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
					dataReader.Close()
				End If
			End Try
		End Function

		Public Shared Function Retrieve() As List(Of b_MemberType)
			Return Retrieve(String.Empty, String.Empty)
		End Function

		Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_MemberType)
			Return Retrieve(criteria, String.Empty)
		End Function


		'Retrieves a record from the b_MemberType table by its primary key.
		Public Shared Function RetrieveByKey(ByVal memberid As Integer, ByVal connectionStringName As String) As b_MemberType
			' memberid is an Integer, so the criteria text is always a number, e.g. MemberId = 42;
			' Nothing is returned when no row has that key.
			Dim b_membertypeList As List(Of b_MemberType) = Retrieve(String.Format("MemberId = {0}", memberid), connectionStringName)
			If b_membertypeList.Count = 0 Then
				Return Nothing
			Else
				Return b_membertypeList(0)
			End If
		End Function

		Public Shared Function RetrieveByKey(ByVal memberid As Integer) As b_MemberType
			Return RetrieveByKey(memberid, String.Empty)
		End Function


#Region "Helper Methods"

		''' <summary>
		''' Maps each reader row to a new b_MemberType by column name; the reader must expose all
		''' six columns, which select * provides. A DBNull column leaves that property at Nothing
		''' rather than a default value.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_MemberType)
			Dim b_membertypeObject As b_MemberType
			Dim b_membertypeList As New List(Of b_MemberType)
			While dataReader.Read()
				b_membertypeObject = New b_MemberType()
				If Not IsDBNull(dataReader("MemberId")) Then
					b_membertypeObject.MemberId = CInt(dataReader("MemberId"))
				End If
				If Not IsDBNull(dataReader("MemberName")) Then
					b_membertypeObject.MemberName = CStr(dataReader("MemberName"))
				End If
				If Not IsDBNull(dataReader("CreatedBy")) Then
					b_membertypeObject.CreatedBy = CInt(dataReader("CreatedBy"))
				End If
				If Not IsDBNull(dataReader("CreatedOn")) Then
					b_membertypeObject.CreatedOn = CDate(dataReader("CreatedOn"))
				End If
				If Not IsDBNull(dataReader("LastModifyBy")) Then
					b_membertypeObject.LastModifyBy = CInt(dataReader("LastModifyBy"))
				End If
				If Not IsDBNull(dataReader("LastModifiedOn")) Then
					b_membertypeObject.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
				End If
				b_membertypeList.Add(b_membertypeObject)
			End While
			Return b_membertypeList
		End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, for a table with no rows. Each public property of
        ''' b_MemberType, inherited ones included, is read from the column of the same name, so the
        ''' table needs a column for every such property. Values are assigned unconverted, so each
        ''' column type must match its property, e.g. Int32 for a Nullable(Of Int32) property.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_MemberType)

            If dt.Rows.Count = 0 Then

                Return Nothing

            Else

                Dim b_membertypeList As New List(Of b_MemberType)
                ' This instance is only used to get the property list; each row gets its own new
                ' object below.
                Dim b_membertypeObject As New b_MemberType()

                ' Bind All Property Info
                Dim properties As Reflection.PropertyInfo() = b_membertypeObject.[GetType]().GetProperties()
                Dim row As DataRow
                For iRecordCounter As Integer = 0 To dt.Rows.Count - 1

                    row = dt.Rows(iRecordCounter)
                    b_membertypeObject = New b_MemberType()

                    For Each pro As Reflection.PropertyInfo In properties
                        If row(pro.Name) Is DBNull.Value Then
                            pro.SetValue(b_membertypeObject, Nothing, Nothing)
                        Else
                            pro.SetValue(b_membertypeObject, row(pro.Name), Nothing)
                        End If
                    Next
                    b_membertypeList.Add(b_membertypeObject)
                Next
                b_membertypeObject = Nothing
                properties = Nothing
                Return b_membertypeList
            End If
        End Function

        ''' <summary>
        ''' Returns Nothing for an empty list. Columns come from the public properties of the first
        ''' item's runtime type, and each item becomes one row, with Nothing values stored as
        ''' DBNull.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_membertypeList As List(Of b_MemberType)) As DataTable

            If b_membertypeList.Count = 0 Then
                Return Nothing
            Else

                Dim properties As Reflection.PropertyInfo() = b_membertypeList(0).[GetType]().GetProperties()
                Dim b_membertypeDataTable As New DataTable()
                Dim row As DataRow
                Dim index As Integer = 0
                While index < properties.Length
                    Dim [property] As Reflection.PropertyInfo = properties(index)
                    ' DataColumn does not accept Nullable types, so the inner type name is cut out
                    ' of the type's text: System.Nullable`1[System.Int32] becomes System.Int32,
                    ' which Type.GetType then resolves case-insensitively without throwing.
                    If [property].PropertyType.IsGenericType Then
                        b_membertypeDataTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        b_membertypeDataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                    End If
                    index = index + 1
                End While

                index = 0
                While index < b_membertypeList.Count
                    Dim b_membertypeObject As b_MemberType = b_membertypeList(index)
                    row = b_membertypeDataTable.NewRow()
                    For Each pro As Reflection.PropertyInfo In properties
                        If pro.GetValue(b_membertypeObject, Nothing) Is Nothing Then
                            row(pro.Name) = DBNull.Value
                        Else
                            row(pro.Name) = pro.GetValue(b_membertypeObject, Nothing)
                        End If
                    Next
                    b_membertypeDataTable.Rows.Add(row)
                    index = index + 1
                End While
                row = Nothing
                properties = Nothing
                Return b_membertypeDataTable
            End If
        End Function
#End Region
#End Region



	End Class

End Namespace
