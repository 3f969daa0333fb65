' Persists and reads p_BaseAnnex rows in the SQL table of the same name through the Enterprise
' Library Database abstraction. Inserts, updates and deletes use parameterized statements; reads
' use plain select statements. Each public overload fills in defaults and forwards to one full
' worker per operation. That worker picks the database from the given connection string name, or
' from ConfigManager when the name is empty, and runs on the caller's transaction when one is
' given. Reads go through Retrieve, which hands an open reader to BuildList. ToListOfObjects and
' ToDataTable convert between lists and DataTables by reflecting over the entity's public
' properties, so both rely on property names matching column names.
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
	#Region "p_BaseAnnexDalc class"
	''' <summary>
	''' p_BaseAnnexDalc class. 
	''' </summary>
	Public Class p_BaseAnnexDalc
		#Region "p_BaseAnnexDalc Constructor"
		''' <summary>
		''' p_BaseAnnexDalc Default Constructor.
		''' </summary>
		''' <remarks></remarks>
		Public Sub New()
		End Sub
		#End Region

		#Region "p_BaseAnnexDalc Insert Methods"
		''' <summary>
		''' Inserts a p_BaseAnnex object.
		''' </summary>
		''' <param name="p_baseannex">p_BaseAnnex object to insert.<see cref="p_BaseAnnex"></see></param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex)
			' The local starts at 0 and only receives the identity from the worker; this overload
			' discards it, so callers that need the new key must use a ByRef overload.
			Dim BaseAnnexId As Integer = Nothing
		    Insert(p_baseannex, Nothing, String.Empty, BaseAnnexId)
		End Sub
		
		''' <summary>
		''' Uses the named connection and no transaction; the generated key is computed but dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal connectionStringName As String)
			Dim BaseAnnexId As Integer = Nothing
			
		    Insert(p_baseannex, Nothing, connectionStringName, BaseAnnexId)
		End Sub
		''' <summary>
		''' The new identity is written back only through BaseAnnexId; the p_BaseAnnex object itself
		''' is not given the key.
		''' </summary>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByRef BaseAnnexId As Integer)
			Insert(p_baseannex, Nothing, String.Empty, BaseAnnexId)
		End Sub
		
		''' <summary>
		''' Named connection, no transaction, key returned through BaseAnnexId.
		''' </summary>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal connectionStringName As String, ByRef BaseAnnexId As Integer)
		
			Insert(p_baseannex, Nothing, connectionStringName, BaseAnnexId)

		
		End Sub
		
		
		''' <summary>
		''' Inserts a p_BaseAnnex object.
		''' </summary>
		''' <param name="p_baseannex">Object to be inserted.<see cref="p_BaseAnnex"></see></param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction, ByRef BaseAnnexId As Integer)
			' An empty name sends the worker to the default connection string, while the given
			' transaction carries the command.
			Insert(p_baseannex, transaction, String.Empty, BaseAnnexId)
		    
		End Sub
		
		''' <summary>
		''' Joins the caller's transaction on the named connection; the key is dropped.
		''' </summary>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
			Dim BaseAnnexId As Integer = Nothing
			
			Insert(p_baseannex, transaction, connectionStringName, BaseAnnexId)
		    
		   
		End Sub
		
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction)
			Dim BaseAnnexId As Integer = Nothing
			Insert(p_baseannex, transaction, String.Empty, BaseAnnexId)
		    
			     End Sub
		
		''' <summary>
		''' Builds one insert statement with all five non-key columns, followed by select
		''' scope_identity(), and runs it with ExecuteScalar so the same round trip returns the
		''' identity generated in this scope. BaseAnnexId is never sent, which leaves the key to the
		''' database. CInt converts the result, which also accepts the numeric value SQL Server
		''' returns from scope_identity.
		''' </summary>
		Public Shared Sub Insert(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BaseAnnexId As Integer)
			Dim db As Database
			' An empty name and Nothing both fall back to ConfigManager.ConnectionStringName;
			' Update, Delete and Retrieve repeat the same rule.
			If (String.IsNullOrEmpty(connectionStringName)) Then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

			Dim dbCommand As DbCommand
			Dim fieldValue As Object
			Dim sqlQuery As StringBuilder = New StringBuilder()
			sqlQuery.Append("insert into p_BaseAnnex(")
			sqlQuery.Append("[Name], [ColTypeId], [SeqNo], [AllowDesign], [status]")
			sqlQuery.Append(") values( ")
			' BuildParameterName adds the provider's prefix, e.g. Name becomes @Name under SQL
			' Server. The same call is used again when adding each parameter, so placeholder and
			' parameter names match.
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("Name"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ColTypeId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("SeqNo"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AllowDesign"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("status"))
			sqlQuery.Append(")")
			' This must follow the insert in the same batch, because scope_identity reads the
			' identity produced by the statement just run in this scope, so triggers inserting
			' into other tables do not change the returned key.
			sqlQuery.Append(" select scope_identity()")
			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
	
			' Each unset property becomes DBNull so that its parameter still exists; every
			' placeholder listed in the statement needs a parameter or execution fails. Unlike
			' Update, Insert stores Integer.MinValue as that number, not as NULL.
			If Not p_baseannex.Name Is Nothing Then
				fieldValue = p_baseannex.Name
			Else
				fieldValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, fieldValue)
			' HasValue separates an unset Nullable from a real value; a Nullable that has a value
			' is boxed as the plain number.
			If p_baseannex.ColTypeId.HasValue Then
				fieldValue = p_baseannex.ColTypeId
			Else
				fieldValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("ColTypeId"), DbType.Int32, fieldValue)
			If p_baseannex.SeqNo.HasValue Then
				fieldValue = p_baseannex.SeqNo
			Else
				fieldValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, fieldValue)
			If p_baseannex.AllowDesign.HasValue Then
				fieldValue = p_baseannex.AllowDesign
			Else
				fieldValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("AllowDesign"), DbType.Boolean, fieldValue)
			If p_baseannex.status.HasValue Then
				fieldValue = p_baseannex.status
			Else
				fieldValue = DBNull.Value
			End If
			db.AddInParameter(dbCommand, db.BuildParameterName("status"), DbType.Int32, fieldValue)
	

			Try
				If transaction Is Nothing Then
					' Without a transaction the Database opens its own connection for the call;
					' with one, the command runs on the transaction's connection, so it commits or
					' rolls back together with the caller's other work.
					BaseAnnexId = CInt(db.ExecuteScalar(dbCommand))
				Else
					BaseAnnexId = CInt(db.ExecuteScalar(dbCommand, transaction))
				End If
			Catch ex As Exception
				Throw ex
			Finally
				' The connection is closed only when this method owned it; a caller's transaction
				' keeps its connection open until the caller commits or rolls back.
				If transaction Is Nothing Then
					If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End Try
		End Sub
		#End Region

        #Region "p_BaseAnnexDalc Update Methods"
        ''' <summary>
        ''' Updates a p_BaseAnnex object.
        ''' </summary>
        ''' <param name="p_baseannex">p_BaseAnnex object to be updated.</param>
        ''' <returns>Affected number of Rows.</returns>
        ''' <remarks></remarks>
		Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex) As Integer
			' Passing Nothing as Criteria makes the worker key the update on
			' p_baseannex.BaseAnnexId.
			Return Update(p_baseannex, Nothing, Nothing, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction) As Integer
			Return Update(p_baseannex, Nothing, transaction, String.Empty)
		End Function
		
		Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			Return Update(p_baseannex, Nothing, transaction, connectionStringName)
		End Function

        ''' <summary>
        ''' A non-empty Criteria replaces the key condition and is placed verbatim after where, so
        ''' it must be valid SQL for this table, and every matching row receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal Criteria As String) As Integer
            Return Update(p_baseannex, Criteria, Nothing, String.Empty)
        End Function
        
        Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal Criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(p_baseannex, Criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal Criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(p_baseannex, Criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Updates a p_BaseAnnex object.
        ''' </summary>
        ''' <param name="p_baseannex">Object to be updated.<see cref="p_BaseAnnex"></see></param>
        ''' <returns>Affected number of Rows.</returns>
        ''' <remarks></remarks>
        Public Shared Function Update(ByVal p_baseannex As p_BaseAnnex, ByVal Criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Builds a partial update in which only properties that are not Nothing are written,
            ' so a caller can change one column by leaving the others Nothing. Example with Name =
            ' "A", SeqNo = 3 and the rest Nothing under SQL Server: update p_BaseAnnex set Name =
            ' @Name, SeqNo = @SeqNo  where  BaseAnnexId = @BaseAnnexId. The result is the affected
            ' row count from ExecuteNonQuery.
            Dim db As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlQuery As New StringBuilder()

            ' Only properties that are not Nothing enter the SET list. A comma is added only once
            ' the builder already holds an assignment, so the list never starts with one. If every
            ' property is Nothing, the SET list is empty, no statement is sent and 0 is returned.
            If (Not p_baseannex.Name Is Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
            End If

            If (p_baseannex.ColTypeId IsNot Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("ColTypeId = {0}", db.BuildParameterName("ColTypeId"))
            End If

            If (p_baseannex.SeqNo IsNot Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("SeqNo = {0}", db.BuildParameterName("SeqNo"))
            End If

            If (p_baseannex.AllowDesign IsNot Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("AllowDesign = {0}", db.BuildParameterName("AllowDesign"))
            End If

            If (p_baseannex.status IsNot Nothing) Then
                If (Not (String.IsNullOrEmpty(sqlQuery.ToString()))) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("status = {0}", db.BuildParameterName("status"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' The key placeholder is chosen here and its parameter is added near the end under the
            ' same empty-Criteria test, so the two tests must stay in step.
            If (String.IsNullOrEmpty(Criteria)) Then
                sqlQuery.AppendFormat("  where  BaseAnnexId = {0}", db.BuildParameterName("BaseAnnexId"))
            Else
                sqlQuery.AppendFormat(" where {0}", Criteria)
            End If

            ' The update prefix is prepended only now because the comma checks above read an empty
            ' builder as meaning no assignment yet; prepending it earlier would put a comma before
            ' the first assignment.
            sqlQuery.Insert(0, "update p_BaseAnnex set ")
            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            ' Parameters are added under exactly the same Nothing tests as the SET entries, so
            ' each placeholder in the text gets one parameter and none is left over.
            If (Not p_baseannex.Name Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, p_baseannex.Name)
            End If

            If (p_baseannex.ColTypeId IsNot Nothing) Then
                ' Integer.MinValue acts as a request to clear the column and is sent as NULL,
                ' while Nothing leaves the column untouched. For example, ColTypeId =
                ' Integer.MinValue adds ColTypeId = @ColTypeId with a DBNull value.
                If p_baseannex.ColTypeId = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ColTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ColTypeId"), DbType.Int32, p_baseannex.ColTypeId)
                End If
            End If

            If (p_baseannex.SeqNo IsNot Nothing) Then
                If p_baseannex.SeqNo = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SeqNo"), DbType.Int32, p_baseannex.SeqNo)
                End If
            End If

            ' AllowDesign has no NULL sentinel, so an update can set it to True or False but never
            ' clear it.
            If (p_baseannex.AllowDesign IsNot Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AllowDesign"), DbType.Boolean, p_baseannex.AllowDesign)
            End If

            If (p_baseannex.status IsNot Nothing) Then
                If p_baseannex.status = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("status"), DbType.Int32, p_baseannex.status)
                End If
            End If

            ' Only the key form needs BaseAnnexId; with Criteria, no such placeholder exists in
            ' the text.
            If (String.IsNullOrEmpty(Criteria)) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BaseAnnexId"), DbType.Int32, p_baseannex.BaseAnnexId)
                End If

            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
        #End Region

        #Region "p_BaseAnnexDalc Delete Methods"
            ''' <summary>
            ''' Deletes a p_BaseAnnex object.
            ''' </summary>
            ''' <param name="p_baseannex">p_BaseAnnex object to delete.<see cref="p_BaseAnnex"></see></param>
            ''' <returns>Affected number of Rows.</returns>
            Public Shared Function Delete(ByVal p_baseannex As p_BaseAnnex) As Integer
                ' With no Criteria, the row is chosen by p_baseannex.BaseAnnexId.
                Return Delete(p_baseannex, Nothing, Nothing, String.Empty)
            End Function

            Public Shared Function Delete(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction) As Integer
                Return Delete(p_baseannex, Nothing, transaction, String.Empty)
            End Function

            Public Shared Function Delete(ByVal p_baseannex As p_BaseAnnex, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
                Return Delete(p_baseannex, Nothing, transaction, connectionStringName)
            End Function

        ''' <summary>
        ''' The Criteria overloads pass no object to take a key from, so they rely on Criteria being
        ''' non-empty.
        ''' </summary>
        Public Shared Function Delete(ByVal Criteria As String) As Integer
            Return Delete(Nothing, Criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal Criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, Criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal Criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, Criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Deletes a p_BaseAnnex object.
        ''' </summary>
        ''' <param name="p_baseannex">Object to be deleted.<see cref="p_BaseAnnex"></see></param>
        ''' <returns>Affected number of Rows.</returns>
        ''' <remarks></remarks>
        Public Shared Function Delete(ByVal p_baseannex As p_BaseAnnex, ByVal Criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            ' Deletes either the single row whose BaseAnnexId matches the object, or every row
            ' matching Criteria, which is appended verbatim after where. Returns the affected row
            ' count, which is 0 when nothing matched.
            Dim db As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand

            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("delete from p_BaseAnnex")

            If (String.IsNullOrEmpty(Criteria)) Then
                sqlQuery.AppendFormat(" where BaseAnnexId =  {0}", db.BuildParameterName("BaseAnnexId"))
            Else
                sqlQuery.AppendFormat(" where {0}", Criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
            ' This parameter is added only in the key form, mirroring the where clause built
            ' above.
            If (String.IsNullOrEmpty(Criteria)) Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BaseAnnexId"), DbType.Int32, p_baseannex.BaseAnnexId)
                End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function

        #End Region

        #Region "p_BaseAnnexDalc Select Methods"
         '''<summary> 
         ''' Retrieves a list of p_BaseAnnex objects
         ''' </summary>
         ''' <param name="Criteria">Where condition for filteration of records.</param>
         ''' <returns>List of p_BaseAnnex objects, <see cref="p_BaseAnnex"></see></returns>
         ''' <remarks></remarks>
         Public Shared Function Retrieve(ByVal Criteria As String, ByVal connectionStringName As String) As List(Of p_BaseAnnex)
             ' BuildList reads the select * result by column name, so extra columns are ignored,
             ' but each of the six mapped columns must be present.
             Dim sqlQuery As String = "select * from p_BaseAnnex"
            Dim db As Database
            Dim dataReader As DbDataReader

             ' An empty Criteria returns the whole table; otherwise the text is appended as is,
             ' without parameters.
             If Not String.IsNullOrEmpty(Criteria) Then
                 sqlQuery += " where " + Criteria
                 End If

            If (String.IsNullOrEmpty(connectionStringName)) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            dataReader = Nothing

            Try
                 ' BuildList consumes the whole reader before the Finally block closes it, so no
                 ' open reader leaves this method.
                 dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is still Nothing if ExecuteReader threw, hence the check before
                ' closing.
                If (Not dataReader Is Nothing) AndAlso (Not dataReader.IsClosed) Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of p_BaseAnnex)
            ' Two empty strings mean all rows on the default connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal Criteria As String) As List(Of p_BaseAnnex)
            Return Retrieve(Criteria, String.Empty)
        End Function
        
         ''' <summary>
         ''' Retrieves a  p_BaseAnnex object.
         ''' </summary>
         ''' <returns>A p_BaseAnnex object, <see cref="p_BaseAnnex"></see></returns>
         ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal baseannexid As Integer, ByVal connectionStringName As String) As p_BaseAnnex
            ' The key is formatted into the criteria, e.g. 42 gives BaseAnnexId = 42; because it
            ' is an Integer, the text holds only digits and a sign.
            Dim p_baseannexList As List(Of p_BaseAnnex) = Retrieve(String.Format("BaseAnnexId = {0}", baseannexid), connectionStringName)
            ' No matching row yields Nothing rather than an exception; if several rows match, the
            ' first in reader order is returned.
            If p_baseannexList.Count = 0 Then
                Return Nothing
            End If
             Return p_baseannexList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal baseannexid As Integer) As p_BaseAnnex
            Dim p_baseannexList As p_BaseAnnex = RetrieveByKey(baseannexid, String.Empty)
            Return p_baseannexList
        End Function

        ''' <summary>
        ''' Maps each reader row to a new p_BaseAnnex, reading columns by name. A DBNull column
        ''' leaves the property at Nothing, so the object shows exactly which values the row held.
        ''' An empty reader gives an empty list, never Nothing.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of p_BaseAnnex)
            Dim p_baseannexList As New List(Of p_BaseAnnex)
            Dim baseAnnex As p_BaseAnnex
            While dataReader.Read()
                baseAnnex = New p_BaseAnnex()
                ' CInt and CBool convert the boxed values; a column whose value cannot be
                ' converted throws, and the partly built list is lost.
                If Not IsDBNull(dataReader("BaseAnnexId")) Then baseAnnex.BaseAnnexId = CInt(dataReader("BaseAnnexId"))
                If Not IsDBNull(dataReader("Name")) Then baseAnnex.Name = CStr(dataReader("Name"))
                If Not IsDBNull(dataReader("ColTypeId")) Then baseAnnex.ColTypeId = CInt(dataReader("ColTypeId"))
                If Not IsDBNull(dataReader("SeqNo")) Then baseAnnex.SeqNo = CInt(dataReader("SeqNo"))
                If Not IsDBNull(dataReader("AllowDesign")) Then baseAnnex.AllowDesign = CBool(dataReader("AllowDesign"))
                If Not IsDBNull(dataReader("status")) Then baseAnnex.status = CInt(dataReader("status"))

                p_baseannexList.Add(baseAnnex)
            End While

            Return p_baseannexList
        End Function

        
    
        

        ''' <summary>
        ''' Converts DataTable rows to objects by setting every public property from the column of
        ''' the same name. The table therefore needs a column for each property, as ToDataTable
        ''' produces, and a missing column makes the row indexer throw.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of p_BaseAnnex)
            ' An empty table returns Nothing rather than an empty list, so callers must test for
            ' Nothing.
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim p_baseannexList As New List(Of p_BaseAnnex)

            Dim baseAnnex As New p_BaseAnnex()
            ' Property metadata is read once and reused for every row, because every row maps to
            ' the same type.
            Dim properties As PropertyInfo() = baseAnnex.GetType().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                baseAnnex = New p_BaseAnnex()
                For Each pi As PropertyInfo In properties
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                    ' Other values pass through SetValue as they are, so each column's value must
                    ' be assignable to its property's type.
                    If dr(pi.Name) Is DBNull.Value Then
                        pi.SetValue(baseAnnex, Nothing, Nothing)
                    Else
                        pi.SetValue(baseAnnex, dr(pi.Name), Nothing)
                    End If
                Next
                p_baseannexList.Add(baseAnnex)
            Next

            baseAnnex = Nothing
            properties = Nothing
            Return p_baseannexList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per object, in the
        ''' order GetProperties returns; an empty list returns Nothing.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal p_baseannexList As List(Of p_BaseAnnex)) As DataTable
            If p_baseannexList.Count = 0 Then
                Return Nothing
            End If

            ' Properties come from the runtime type of the first element, so that element alone
            ' decides the table's shape.
            Dim properties As PropertyInfo() = p_baseannexList(0).GetType().GetProperties()

            Dim dt As New DataTable()
            Dim i As Integer = 0
            While i < properties.Length
                Dim [property] As PropertyInfo = properties(i)
                If [property].PropertyType.IsGenericType Then
                    ' Nullable property types are unwrapped because DataColumn does not accept
                    ' Nullable. The type's text, e.g. System.Nullable`1[System.Int32], is cut from
                    ' the first [ and stripped of brackets to give System.Int32. That name is then
                    ' resolved with Type.GetType without throwing and ignoring case.
                    dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
                End If
                i += 1
            End While

            Dim baseAnnex As p_BaseAnnex
            Dim row As DataRow
            i = 0
            While i < p_baseannexList.Count
                baseAnnex = p_baseannexList(i)
                row = dt.NewRow()

                For Each [property] As PropertyInfo In properties
                    ' GetValue on a Nullable without a value returns Nothing, which is stored as
                    ' DBNull, the value DataRow cells use for a missing value.
                    If [property].GetValue(baseAnnex, Nothing) Is Nothing Then
                        row([property].Name) = DBNull.Value
                    Else
                        row([property].Name) = [property].GetValue(baseAnnex, Nothing)
                    End If
                Next
                dt.Rows.Add(row)
                i += 1
            End While

            row = Nothing
            properties = Nothing
            Return dt
        End Function
        #End Region
	End Class
	#End Region
End Namespace
