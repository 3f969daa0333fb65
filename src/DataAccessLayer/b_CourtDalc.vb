' Moves court records between b_Court objects and the b_Court table, using SQL text built at run
' time and run through the data library's Database object. Each Insert, Update and Delete overload
' hands off to one four-argument worker. The worker picks the database from the given connection
' string name or the configured default and binds the column values as parameters. It then runs
' the command on its own or inside the caller's transaction. Retrieve reads rows with a data
' reader that BuildList turns into objects, while ToListOfObjects and ToDataTable convert between
' objects and DataTables by matching public property names to column names. The class keeps no
' state, and each worker call creates its own Database and command.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

Namespace DataAccessLayer

	Public Class b_CourtDalc

#Region " Insert Method(s) "

        ''' <summary>
        ''' The new key is read into a local and dropped; use an overload with a ByRef CourtId to
        ''' receive it.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_court As b_Court)

            Dim _rowsaffected As Integer = 0
            Insert(b_court, Nothing, String.Empty, _rowsaffected)

        End Sub

		Public Shared Sub Insert(ByVal b_court As b_Court, ByVal connectionStringName As String)

			Dim _rowsaffected As Integer = 0 
			Insert(b_court, Nothing, connectionStringName, _rowsaffected)

		End Sub 

        ''' <summary>
        ''' CourtId receives the key read back after the insert; any value passed in is overwritten
        ''' and never written to the table.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_court As b_Court, ByRef CourtId As Integer)

            Insert(b_court, Nothing, String.Empty, CourtId)

        End Sub

		Public Shared Sub Insert(ByVal b_court As b_Court, ByVal connectionStringName As String, ByRef CourtId As Integer)

			Insert(b_court, Nothing, connectionStringName, CourtId)

		End Sub

        Public Shared Sub Insert(ByVal b_court As b_Court, ByVal transaction As DbTransaction, ByRef CourtId As Integer)

            Insert(b_court, transaction, String.Empty, CourtId)

        End Sub

        Public Shared Sub Insert(ByVal b_court As b_Court, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim _CourtId As Integer = 0
            Insert(b_court, transaction, connectionStringName, _CourtId)

		End Sub

        Public Shared Sub Insert(ByVal b_court As b_Court, ByVal transaction As DbTransaction)

            Dim _CourtId As Integer = 0
            Insert(b_court, transaction, String.Empty, _CourtId)

        End Sub

        ''' <summary>
        ''' CourtId is left out of the column list and is only read back through scope_identity(),
        ''' so b_court.CourtId is not used here.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_court As b_Court, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CourtId As Integer)

            Dim _db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; the
            ' Update and Delete workers and Retrieve make the same choice.
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim _dbcmd As DbCommand
            Dim objectToInsert As Object

            Dim _sqlQuery As StringBuilder = New StringBuilder
            ' The column list and the placeholder list below are matched by position, so a column
            ' added to one must be added to the other at the same place.
            _sqlQuery.Append("insert into b_Court(")
            _sqlQuery.Append("[CourtName], [AddressId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            _sqlQuery.Append(") values( ")

            _sqlQuery.AppendFormat("{0}", _db.BuildParameterName("CourtName"))
            _sqlQuery.AppendFormat(",{0}", _db.BuildParameterName("AddressId"))
            _sqlQuery.AppendFormat(",{0}", _db.BuildParameterName("CreatedBy"))
            _sqlQuery.AppendFormat(",{0}", _db.BuildParameterName("CreatedOn"))
            _sqlQuery.AppendFormat(",{0}", _db.BuildParameterName("LastModifiedBy"))
            _sqlQuery.AppendFormat(",{0}", _db.BuildParameterName("LastModifiedOn"))
            _sqlQuery.Append(")")
            ' Running scope_identity() in the same batch returns the identity made by this insert
            ' in this scope, so ExecuteScalar gets the new key rather than a row count.
            _sqlQuery.Append(" select scope_identity()")

            _dbcmd = _db.GetSqlStringCommand(_sqlQuery.ToString())

            ' Every column is bound even when its property is unset; Nothing is sent as
            ' DBNull.Value, so that column is stored as NULL.
            If Not b_court.CourtName Is Nothing Then
                objectToInsert = b_court.CourtName
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("CourtName"), DbType.String, objectToInsert)
            ' Unlike Update, Insert gives Int32.MinValue no special meaning; such a value is
            ' inserted as it is.
            If b_court.AddressId.HasValue Then
                objectToInsert = b_court.AddressId
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("AddressId"), DbType.Int32, objectToInsert)
            If b_court.CreatedBy.HasValue Then
                objectToInsert = b_court.CreatedBy
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, objectToInsert)
            ' A DateTime.MinValue date is treated the same as Nothing and stored as NULL;
            ' LastModifiedOn below follows the same rule.
            If b_court.CreatedOn.HasValue AndAlso b_court.CreatedOn.Value <> DateTime.MinValue Then
                objectToInsert = b_court.CreatedOn
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, objectToInsert)
            If b_court.LastModifiedBy.HasValue Then
                objectToInsert = b_court.LastModifiedBy
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectToInsert)
            If b_court.LastModifiedOn.HasValue AndAlso b_court.LastModifiedOn.Value <> DateTime.MinValue Then
                objectToInsert = b_court.LastModifiedOn
            Else
                objectToInsert = DBNull.Value
            End If
            _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectToInsert)

			Try
				' With no transaction the library opens and closes its own connection; with one,
				' the command runs on the transaction's connection and commits or rolls back with
				' the caller's other work.
				If transaction Is Nothing Then
                    ' scope_identity() comes back as a decimal, and CType turns it into an
                    ' Integer, e.g. 42D becomes 42.
                    CourtId = CType(_db.ExecuteScalar(_dbcmd), Integer)
				Else
                    CourtId = CType(_db.ExecuteScalar(_dbcmd, transaction), Integer)			
				End If
			Catch _ex As Exception
                Throw _ex
			Finally
				' The command's connection is closed only when no transaction was passed, because
				' a transaction's connection belongs to the caller and must stay open until it
				' commits.
				If transaction Is Nothing AndAlso Not _dbcmd.Connection Is Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open Then
					_dbcmd.Connection.Close()
				End If 
			End Try


		End Sub

#End Region

#Region " Update Method(s) "

        Public Shared Function Update(ByVal b_court As b_Court) As Integer

            Return Update(b_court, Nothing, Nothing, String.Empty)

        End Function

        Public Shared Function Update(ByVal b_court As b_Court, ByVal transaction As DbTransaction) As Integer

            Return Update(b_court, Nothing, transaction, String.Empty)

        End Function

        Public Shared Function Update(ByVal b_court As b_Court, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Update(b_court, Nothing, transaction, connectionStringName)

        End Function

        Public Shared Function Update(ByVal b_court As b_Court, ByVal criteria As String) As Integer

            Return Update(b_court, criteria, Nothing, String.Empty)

        End Function


        Public Shared Function Update(ByVal b_court As b_Court, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Return Update(b_court, criteria, Nothing, connectionStringName)

        End Function

        Public Shared Function Update(ByVal b_court As b_Court, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Return Update(b_court, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Only properties that have a value appear in the SET list, so Nothing means "leave this
        ''' column unchanged". To write NULL, pass Int32.MinValue or DateTime.MinValue instead;
        ''' CourtName has no such value. If every property is Nothing, the SET list is empty, no
        ''' statement is sent and 0 is returned.
        ''' </summary>
        Public Shared Function Update(ByVal b_court As b_Court, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' The connection string name is resolved the same way as in Insert: an empty or
            ' Nothing name uses ConfigManager.ConnectionStringName.
            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim _dbcmd As DbCommand

            ' The SET list is built without its "update b_Court set" prefix, so its length alone
            ' shows whether any column was chosen; the prefix is inserted at position 0
            ' afterwards.
            Dim _sqlQuery As StringBuilder = New StringBuilder
            If Not b_court.CourtName Is Nothing Then
                ' The separator goes in only once the list has an entry, e.g. with only CourtName
                ' and LastModifiedOn set the list becomes "CourtName = p, LastModifiedOn = q",
                ' where p and q are the names from BuildParameterName.
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("CourtName = {0}", _db.BuildParameterName("CourtName"))
            End If
            ' For a Nullable, IsNot Nothing is the same test as the HasValue used for the other
            ' columns.
            If b_court.AddressId IsNot Nothing Then
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("AddressId = {0}", _db.BuildParameterName("AddressId"))
            End If
            If b_court.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))
            End If
            If b_court.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))
            End If
            If b_court.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("LastModifiedBy = {0}", _db.BuildParameterName("LastModifiedBy"))
            End If
            If b_court.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(_sqlQuery.ToString()) Then
                    _sqlQuery.Append(", ")
                End If
                _sqlQuery.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))
            End If


            If _sqlQuery.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is picked by b_court.CourtId; otherwise criteria goes
            ' after where as raw SQL and may match many rows, which all get the same SET values.
            If String.IsNullOrEmpty(criteria) Then
                _sqlQuery.AppendFormat("  where  CourtId = {0}", _db.BuildParameterName("CourtId"))
            Else
                _sqlQuery.AppendFormat(" where {0}", criteria)
            End If
            ' For the example above with no criteria, the text becomes "update b_Court set
            ' CourtName = p, LastModifiedOn = q  where  CourtId = r".
            _sqlQuery.Insert(0, "update b_Court set ")
			_dbcmd = _db.GetSqlStringCommand(_sqlQuery.ToString())
            ' These checks must mirror the SET-list checks one for one, so that each placeholder
            ' gets exactly one parameter and no extra parameter is added.
            If Not b_court.CourtName Is Nothing Then
                _db.AddInParameter(_dbcmd, _db.BuildParameterName("CourtName"), DbType.String, b_court.CourtName)
            End If
            If b_court.AddressId IsNot Nothing Then
                If (b_court.AddressId = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("AddressId"), DbType.Int32, b_court.AddressId)
                End If
            End If
            If b_court.CreatedBy.HasValue Then
                If (b_court.CreatedBy = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, b_court.CreatedBy)
                End If
            End If
            If b_court.CreatedOn.HasValue Then
                If (b_court.CreatedOn = DateTime.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, b_court.CreatedOn)
                End If
            End If
            If b_court.LastModifiedBy.HasValue Then
                If (b_court.LastModifiedBy = Int32.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_court.LastModifiedBy)
                End If
            End If
            If b_court.LastModifiedOn.HasValue Then
                If (b_court.LastModifiedOn = DateTime.MinValue) Then
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    _db.AddInParameter(_dbcmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_court.LastModifiedOn)
                End If
            End If
            ' CourtId is bound only for the default WHERE clause; a criteria string has to carry
            ' its own literal values, since no parameters are added for it.
            If String.IsNullOrEmpty(criteria) Then
                _db.AddInParameter(_dbcmd, _db.BuildParameterName("CourtId"), DbType.Int32, b_court.CourtId)
            End If

			Dim _rowAffected As Integer

			Try
				If transaction Is Nothing Then
					_rowAffected = _db.ExecuteNonQuery(_dbcmd)
				Else
					_rowAffected = _db.ExecuteNonQuery(_dbcmd, transaction)
				End If
			Catch _ex As Exception
                Throw _ex
			Finally
				If transaction Is Nothing AndAlso Not _dbcmd.Connection Is Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open Then
					_dbcmd.Connection.Close()
				End If 
			End Try

			' The result is the row count the server reports for the update, e.g. 0 when no row
			' has the given CourtId.
			Return _rowAffected

		End Function

#End Region

#Region " Delete Method(s) "

        Public Shared Function Delete(ByVal b_court As b_Court) As Integer

            Return Delete(b_court, Nothing, Nothing, String.Empty)

        End Function

        Public Shared Function Delete(ByVal b_court As b_Court, ByVal transaction As DbTransaction) As Integer

            Return Delete(b_court, Nothing, transaction, String.Empty)

        End Function

        Public Shared Function Delete(ByVal b_court As b_Court, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Return Delete(b_court, Nothing, transaction, connectionStringName)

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
        ''' b_court is read only when criteria is empty, which is why the criteria overloads pass
        ''' Nothing for it; with empty criteria it must be a real object.
        ''' </summary>
        Public Shared Function Delete(ByVal b_court As b_Court, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim _dbcmd As DbCommand

            Dim _sqlQuery As StringBuilder = New StringBuilder
            _sqlQuery.AppendFormat("delete from b_Court")

            ' Empty criteria deletes the one row whose CourtId matches; otherwise every row
            ' matching criteria is removed, e.g. "AddressId = 5" deletes every court with that
            ' address.
            If String.IsNullOrEmpty(criteria) Then
                _sqlQuery.AppendFormat(" where CourtId =  {0}", _db.BuildParameterName("CourtId"))
            Else
                _sqlQuery.AppendFormat(" where {0}", criteria)
            End If
			_dbcmd = _db.GetSqlStringCommand(_sqlQuery.ToString())
            If String.IsNullOrEmpty(criteria) Then
                _db.AddInParameter(_dbcmd, _db.BuildParameterName("CourtId"), DbType.Int32, b_court.CourtId)
            End If

            Dim _rowAffected As Integer

            Try
                If transaction Is Nothing Then
                    _rowAffected = _db.ExecuteNonQuery(_dbcmd)
                Else
                    _rowAffected = _db.ExecuteNonQuery(_dbcmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso Not _dbcmd.Connection Is Nothing AndAlso _dbcmd.Connection.State = ConnectionState.Open Then
                    _dbcmd.Connection.Close()
                End If
            End Try

            ' The result is the number of rows deleted, 0 when nothing matched.
            Return _rowAffected

        End Function

#End Region

#Region " Retrieve Method(s) "

        ''' <summary>
        ''' criteria is appended after where as written, e.g. "AddressId = 5" gives "select * from
        ''' b_Court where AddressId = 5"; empty criteria returns every row.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_Court)

            Dim _sql As String = "select * from b_Court"
            If Not String.IsNullOrEmpty(criteria) Then _sql = _sql + " where " + criteria

			Dim _db As Database
			If String.IsNullOrEmpty(connectionStringName) Then
				_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			Else
				_db = DatabaseFactory.CreateDatabase(connectionStringName)
			End If

            Dim _dr As IDataReader = Nothing

            Try
                ' BuildList reads every row before Return completes, so closing the reader in
                ' Finally cannot cut the list short, and the reader is also closed if BuildList
                ' throws.
                _dr = CType(_db.ExecuteReader(CommandType.Text, _sql), IDataReader)

                Return BuildList(_dr)
            Catch _ex As Exception
                Throw (_ex)
            Finally
                If Not _dr Is Nothing AndAlso Not _dr.IsClosed Then _dr.Close()
            End Try

        End Function

        Public Shared Function Retrieve() As List(Of b_Court)

            Return Retrieve(String.Empty, String.Empty)

        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_Court)

            Return Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' For courtid 7 this runs Retrieve with criteria "CourtId = 7" and returns the first
        ''' match, or Nothing when no row is found.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal courtid As Int32, ByVal connectionStringName As String) As b_Court

            Dim _objects As List(Of b_Court) = Retrieve(String.Format("CourtId = {0}", _
                    courtid), connectionStringName)

            If _objects.Count = 0 Then
                Return Nothing
            Else
                Return _objects(0)
            End If

        End Function

        Public Shared Function RetrieveByKey(ByVal courtid As Int32) As b_Court

            Return RetrieveByKey(courtid, String.Empty)

        End Function

        ''' <summary>
        ''' Columns are read by name, so the result set must contain all seven of them; a DBNull
        ''' column is skipped and that property stays Nothing, as set by the new object.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_Court)

            Dim _列表 As List(Of b_Court) = New List(Of b_Court)
            Dim _obj As b_Court

            While dataReader.Read()
                _obj = New b_Court()

                If Not IsDBNull(dataReader("CourtId")) Then _obj.CourtId = CType(dataReader("CourtId"), Integer)
                If Not IsDBNull(dataReader("CourtName")) Then _obj.CourtName = CType(dataReader("CourtName"), String)
                If Not IsDBNull(dataReader("AddressId")) Then _obj.AddressId = CType(dataReader("AddressId"), Integer)
                If Not IsDBNull(dataReader("CreatedBy")) Then _obj.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                If Not IsDBNull(dataReader("CreatedOn")) Then _obj.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then _obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then _obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                _列表.Add(_obj)
            End While

            Return _列表

        End Function

#End Region

#Region " DataTable Method(s) "

		''' <summary>
		''' A table with no rows gives Nothing rather than an empty list.
		''' </summary>
		Public Shared Function ToListOfObjects(dt As DataTable) As List(Of b_Court)

			If dt.Rows.Count = 0 Then Return Nothing
            Dim _列表 As List(Of b_Court) = New List(Of b_Court)
            Dim _obj As b_Court = New b_Court()
            ' The property list is read once from a throwaway instance and reused for every row;
            ' GetProperties also returns inherited public properties, so the table needs a column
            ' with the same name for each one, or dr(...) throws.
            Dim _props As PropertyInfo() = _obj.GetType().GetProperties()
			Dim dr As DataRow
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                _obj = New b_Court()

                For Each _prop As PropertyInfo In _props
                    If dr(_prop.Name) Is DBNull.Value Then
                        _prop.SetValue(_obj, Nothing, Nothing)
                    Else
                        ' The cell value is assigned with no conversion, so each column's type
                        ' must fit its property, e.g. an Int32 column for a Nullable(Of Integer)
                        ' property.
                        _prop.SetValue(_obj, dr(_prop.Name), Nothing)
                    End If
                Next

                _列表.Add(_obj)
            Next

            _obj = Nothing
            _props = Nothing

            Return _列表

        End Function

        ''' <summary>
        ''' An empty list gives Nothing; the column set comes from the runtime type of the first
        ''' item and is then used for every item.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_courtList As List(Of b_Court)) As DataTable

            If b_courtList.Count = 0 Then Return Nothing

            Dim _props As PropertyInfo() = CType(b_courtList(0), Object).[GetType]().GetProperties()

            Dim _table As DataTable = New DataTable()
            Dim i As Integer = 0
            While (i < _props.Length)
                Dim prop As PropertyInfo = _props(i)
                ' DataColumn does not accept Nullable types, so the inner type name is cut out of
                ' the generic name: "System.Nullable`1[System.Int32]" becomes "System.Int32",
                ' which is looked up without throwing and ignoring case.
                If (prop.PropertyType.IsGenericType) Then
                    _table.Columns.Add(New DataColumn(prop.Name, Type.[GetType](prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    _table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                End If
                i = (i + 1)
            End While

            Dim _dr As DataRow
            For i = 0 To b_courtList.Count - 1
                Dim _obj As b_Court = b_courtList(i)
                _dr = _table.NewRow()

                For Each _prop As PropertyInfo In _props
                    ' Nothing is written as DBNull.Value, which ToListOfObjects turns back into
                    ' Nothing.
                    If _prop.GetValue(_obj, Nothing) Is Nothing Then
                        _dr(_prop.Name) = DBNull.Value
                    Else
                        _dr(_prop.Name) = _prop.GetValue(_obj, Nothing)
                    End If
                Next

                _table.Rows.Add(_dr)
            Next

            _dr = Nothing
            _props = Nothing

            Return _table

        End Function

#End Region

    End Class

End Namespace
