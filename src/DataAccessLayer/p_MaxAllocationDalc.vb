Imports System.Data.Common
Imports System.Text

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the p_MaxAllocation table as p_MaxAllocation objects through
    ''' Enterprise Library's Database, and converts lists of those objects to and from DataTables.
    ''' The short Insert, Update, Delete and Retrieve overloads each forward to one full-signature
    ''' version, passing Nothing or String.Empty for what they omit; an empty connection string name
    ''' selects ConfigManager.ConnectionStringName. Each full version builds its SQL text in a
    ''' StringBuilder and adds parameters named with db.BuildParameterName, so the text and the
    ''' parameters use the same names. It then runs either on its own connection, which it closes
    ''' afterwards, or inside a caller's transaction, whose connection it leaves open. The class
    ''' keeps no state between calls, and Update and Delete target MaxAllocationId unless the caller
    ''' passes a criteria string, which becomes the WHERE text unchanged.
    ''' </summary>
    Public Class p_MaxAllocationDalc
        ''' <summary>
        ''' Runs on the default connection with no transaction and discards the generated key,
        ''' because the local MaxAllocationId receives it and then goes out of scope.
        ''' </summary>
        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation)
            Dim MaxAllocationId As Integer = 0
            Insert(p_maxallocation, Nothing, String.Empty, MaxAllocationId)
        End Sub

        ''' <summary>
        ''' A non-empty connectionStringName picks that configured database instead of the default
        ''' one; the new key is again discarded.
        ''' </summary>
        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, connectionStringName As String)
            Dim MaxAllocationId As Integer = 0
            Insert(p_maxallocation, Nothing, connectionStringName, MaxAllocationId)
        End Sub

        ''' <summary>
        ''' The caller's variable is passed ByRef, so after the call it holds the identity value of
        ''' the new row.
        ''' </summary>
        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, ByRef MaxAllocationId As Integer)
            Insert(p_maxallocation, Nothing, String.Empty, MaxAllocationId)
        End Sub

        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, connectionStringName As String, ByRef MaxAllocationId As Integer)
            Insert(p_maxallocation, Nothing, connectionStringName, MaxAllocationId)
        End Sub

        ''' <summary>
        ''' With a transaction the insert joins the caller's unit of work; nothing here commits or
        ''' rolls back, so that stays with the caller.
        ''' </summary>
        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, transaction As DbTransaction, ByRef MaxAllocationId As Integer)
            Insert(p_maxallocation, transaction, String.Empty, MaxAllocationId)
        End Sub

        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, transaction As DbTransaction, connectionStringName As String)
            Dim MaxAllocationId As Integer = 0
            Insert(p_maxallocation, transaction, connectionStringName, MaxAllocationId)
        End Sub

        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, transaction As DbTransaction)
            Dim MaxAllocationId As Integer = 0
            Insert(p_maxallocation, transaction, String.Empty, MaxAllocationId)
        End Sub

        ''' <summary>
        ''' Writes one row and returns its new key through MaxAllocationId. MaxAllocationId is not
        ''' in the column list, so the database assigns it, and ExecuteScalar returns the value of
        ''' the trailing select, which CType turns into an Integer.
        ''' </summary>
        Public Shared Sub Insert(p_maxallocation As p_MaxAllocation, transaction As DbTransaction, connectionStringName As String, ByRef MaxAllocationId As Integer)
            Dim db As Database
            ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; the same
            ' choice is made in every full-signature method.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As New StringBuilder

            sqlCommand.Append("insert into p_MaxAllocation(")
            ' Each column here needs a matching placeholder below and an AddInParameter call under
            ' the same name, so adding a column means changing all three places.
            sqlCommand.Append("[LoanTypeId], [ApplicableDate], [Percentage], [Remarks], [Status], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommand.Append(") values( ")
            sqlCommand.AppendFormat("{0}", db.BuildParameterName("LoanTypeId"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ApplicableDate"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Status"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sqlCommand.Append(")")
            ' Batching scope_identity() after the insert returns the identity created by this
            ' statement in this scope, not one produced by a trigger on another table.
            sqlCommand.Append(" select scope_identity()")

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            Dim __LoanTypeId As Object
            ' A nullable field without a value is sent as DBNull so the column is stored as NULL;
            ' an Integer.MinValue here is stored as written, unlike in Update, where it means
            ' NULL.
            If p_maxallocation.LoanTypeId.HasValue Then __LoanTypeId = p_maxallocation.LoanTypeId Else __LoanTypeId = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, __LoanTypeId)

            Dim __ApplicableDate As Object
            ' Dates get a second test: a value equal to DateTime.MinValue is also stored as NULL,
            ' the same sentinel Update uses for date columns.
            If p_maxallocation.ApplicableDate.HasValue AndAlso p_maxallocation.ApplicableDate.Value <> DateTime.MinValue Then __ApplicableDate = p_maxallocation.ApplicableDate Else __ApplicableDate = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, __ApplicableDate)

            Dim __Percentage As Object
            If p_maxallocation.Percentage.HasValue Then __Percentage = p_maxallocation.Percentage Else __Percentage = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, __Percentage)

            Dim __Remarks As Object
            ' Remarks is a reference type, so only Nothing maps to NULL; an empty string is stored
            ' as an empty string.
            If p_maxallocation.Remarks IsNot Nothing Then __Remarks = p_maxallocation.Remarks Else __Remarks = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, __Remarks)

            Dim __Status As Object
            If p_maxallocation.Status.HasValue Then __Status = p_maxallocation.Status Else __Status = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, __Status)

            Dim __CreatedBy As Object
            If p_maxallocation.CreatedBy.HasValue Then __CreatedBy = p_maxallocation.CreatedBy Else __CreatedBy = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, __CreatedBy)

            Dim __CreatedOn As Object
            If p_maxallocation.CreatedOn.HasValue AndAlso p_maxallocation.CreatedOn.Value <> DateTime.MinValue Then __CreatedOn = p_maxallocation.CreatedOn Else __CreatedOn = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, __CreatedOn)

            Dim __LastModifiedBy As Object
            If p_maxallocation.LastModifiedBy.HasValue Then __LastModifiedBy = p_maxallocation.LastModifiedBy Else __LastModifiedBy = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, __LastModifiedBy)

            Dim __LastModifiedOn As Object
            If p_maxallocation.LastModifiedOn.HasValue AndAlso p_maxallocation.LastModifiedOn.Value <> DateTime.MinValue Then __LastModifiedOn = p_maxallocation.LastModifiedOn Else __LastModifiedOn = DBNull.Value
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, __LastModifiedOn)

            ' Without a transaction the Database opens its own connection for the command; with
            ' one, the command runs on the transaction's connection.
            Try
                If transaction Is Nothing Then
                    MaxAllocationId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    MaxAllocationId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Only a connection the method opened itself is closed; closing a transaction's
                ' connection would break the caller's pending transaction.
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Passing Nothing as criteria makes the full Update match the row by
        ''' p_maxallocation.MaxAllocationId.
        ''' </summary>
        Public Shared Function Update(p_maxallocation As p_MaxAllocation) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, Nothing, Nothing, String.Empty)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Joins the caller's transaction; its connection stays open after the call.
        ''' </summary>
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, Nothing, transaction, String.Empty)
            Return affectedRows
        End Function
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, Nothing, transaction, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' With criteria the object supplies only the SET values; its MaxAllocationId is ignored
        ''' and the criteria text picks the rows, which may be many.
        ''' </summary>
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, criteria As String) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, criteria, Nothing, String.Empty)
            Return affectedRows
        End Function
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, criteria As String, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, criteria, Nothing, connectionStringName)
            Return affectedRows
        End Function
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, criteria As String, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Update(p_maxallocation, criteria, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Builds a partial UPDATE: only fields holding a value appear in the SET list, so Nothing
        ''' means leave the column unchanged, while the MinValue sentinels checked further down mean
        ''' set it to NULL. Returns the row count from ExecuteNonQuery, or 0 without running
        ''' anything when no field is set.
        ''' </summary>
        Public Shared Function Update(p_maxallocation As p_MaxAllocation, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()

            'Build SqlCommand for Dynamic Parameter
            If (p_maxallocation.LoanTypeId.HasValue = True) Then
                ' The comma is appended only when an assignment already exists, so the first one
                ' has none. Example: LoanTypeId = 5 and Remarks = "x" with all else Nothing gives
                ' "LoanTypeId = p1, Remarks = p2", where p1 and p2 are whatever BuildParameterName
                ' returns.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LoanTypeId = {0}", db.BuildParameterName("LoanTypeId"))
            End If
            If (p_maxallocation.ApplicableDate.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("ApplicableDate = {0}", db.BuildParameterName("ApplicableDate"))
            End If
            If (p_maxallocation.Percentage.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
            End If
            If (p_maxallocation.Remarks IsNot Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
            End If
            If (p_maxallocation.Status.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("Status = {0}", db.BuildParameterName("Status"))
            End If
            If (p_maxallocation.CreatedBy.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If (p_maxallocation.CreatedOn.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If (p_maxallocation.LastModifiedBy.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If (p_maxallocation.LastModifiedOn.HasValue = True) Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                    sqlCommand.Append(", ")
                End If
                sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' No assignable field means there is no valid UPDATE to run, so the method returns 0
            ' before building or executing any command.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' MaxAllocationId appears only in this WHERE clause and never in the SET list, so the
            ' key column cannot be changed through this method.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  MaxAllocationId = {0}", db.BuildParameterName("MaxAllocationId"))
            Else
                ' The criteria is placed after WHERE exactly as given, without parameters, so it
                ' must be a complete SQL condition such as "Status = 0".
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            ' The verb is prepended last because the emptiness check above relies on the builder
            ' holding only SET assignments.
            sqlCommand.Insert(0, "update p_MaxAllocation set ")
            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            'Add the Dynamic Parameters
            If (p_maxallocation.LoanTypeId.HasValue = True) Then
                ' These checks mirror the ones that built the SET list, so each placeholder in the
                ' text gets exactly one parameter. A value equal to Integer.MinValue,
                ' Decimal.MinValue or DateTime.MinValue is still listed in SET but sent as DBNull,
                ' setting that column to NULL.
                If p_maxallocation.LoanTypeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanTypeId"), DbType.Int32, p_maxallocation.LoanTypeId)
                End If
            End If
            If (p_maxallocation.ApplicableDate.HasValue = True) Then
                If p_maxallocation.ApplicableDate.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ApplicableDate"), DbType.DateTime, p_maxallocation.ApplicableDate)
                End If
            End If
            If (p_maxallocation.Percentage.HasValue = True) Then
                If p_maxallocation.Percentage.Value = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, p_maxallocation.Percentage)
                End If
            End If
            If (p_maxallocation.Remarks IsNot Nothing) Then
                ' Remarks has no sentinel: any string that is not Nothing, the empty string
                ' included, is written as given, so this method cannot set Remarks to NULL.
                db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, p_maxallocation.Remarks)
            End If
            If (p_maxallocation.Status.HasValue = True) Then
                If p_maxallocation.Status.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Status"), DbType.Int32, p_maxallocation.Status)
                End If
            End If
            If (p_maxallocation.CreatedBy.HasValue = True) Then
                If p_maxallocation.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, p_maxallocation.CreatedBy)
                End If
            End If
            If (p_maxallocation.CreatedOn.HasValue = True) Then
                If p_maxallocation.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, p_maxallocation.CreatedOn)
                End If
            End If
            If (p_maxallocation.LastModifiedBy.HasValue = True) Then
                If p_maxallocation.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, p_maxallocation.LastModifiedBy)
                End If
            End If
            If (p_maxallocation.LastModifiedOn.HasValue = True) Then
                If p_maxallocation.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, p_maxallocation.LastModifiedOn)
                End If
            End If


            ' The key parameter is added only when the text contains its placeholder, that is,
            ' when no criteria was given.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MaxAllocationId"), DbType.Int32, p_maxallocation.MaxAllocationId)
            End If

            Dim affectedRows As Integer
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery reports how many rows the statement changed; 0 means no row
                    ' matched the key or criteria.
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes the single row whose MaxAllocationId equals the object's key, on the default
        ''' connection.
        ''' </summary>
        Public Shared Function Delete(p_maxallocation As p_MaxAllocation) As Integer
            Dim affectedRows As Integer = Delete(p_maxallocation, Nothing, Nothing, String.Empty)
            Return affectedRows
        End Function
        Public Shared Function Delete(p_maxallocation As p_MaxAllocation, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(p_maxallocation, Nothing, transaction, String.Empty)
            Return affectedRows
        End Function

        Public Shared Function Delete(p_maxallocation As p_MaxAllocation, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(p_maxallocation, Nothing, transaction, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Criteria must be non-empty here, because this overload supplies Nothing for the object
        ''' and the full Delete reads the object's key whenever criteria is empty.
        ''' </summary>
        Public Shared Function Delete(criteria As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRows
        End Function

        Public Shared Function Delete(criteria As String, connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRows
        End Function

        Public Shared Function Delete(criteria As String, transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Deletes either the row whose MaxAllocationId matches the object or every row matching
        ''' the criteria text, and returns the number removed. The object is read only when criteria
        ''' is empty.
        ''' </summary>
        Public Shared Function Delete(p_maxallocation As p_MaxAllocation, criteria As String, transaction As DbTransaction, connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlCommand As StringBuilder = New StringBuilder()
            sqlCommand.AppendFormat("delete from p_MaxAllocation")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where MaxAllocationId =  {0}", db.BuildParameterName("MaxAllocationId"))
            Else
                ' The criteria text goes after WHERE verbatim, with no parameters, just as in
                ' Update.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("MaxAllocationId"), DbType.Int32, p_maxallocation.MaxAllocationId)
            End If

            Dim affectedRows As Integer
            Try
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(dbCommand)
                Else
                    affectedRows = db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

            Return affectedRows
        End Function

        ''' <summary>
        ''' Returns the rows matching criteria, or the whole table when criteria is empty, as a new
        ''' list; no match gives an empty list rather than Nothing.
        ''' </summary>
        Public Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of p_MaxAllocation)
            Dim query As String = "select * from p_MaxAllocation"

            If Not String.IsNullOrEmpty(criteria) Then
                query += " where " + criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The Return inside Try runs BuildList to completion before Finally closes the
                ' reader, so every row is read first.
                dataReader = CType(db.ExecuteReader(CommandType.Text, query), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether BuildList succeeds or throws, and the IsClosed test
                ' avoids closing it twice.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of p_MaxAllocation)
            Dim p_maxallocationList As List(Of p_MaxAllocation) = Retrieve(String.Empty, String.Empty)
            Return p_maxallocationList
        End Function

        Public Shared Function Retrieve(criteria As String) As List(Of p_MaxAllocation)
            Dim p_maxallocationList As List(Of p_MaxAllocation) = Retrieve(criteria, String.Empty)
            Return p_maxallocationList
        End Function

        Public Shared Function RetrieveByKey(maxallocationid As Integer, connectionStringName As String) As p_MaxAllocation
            ' Example: key 42 becomes the criteria "MaxAllocationId = 42". The key is an Integer
            ' formatted directly, so no parameter is needed; if several rows matched, only the
            ' first one read is returned.
            Dim p_maxallocationList As List(Of p_MaxAllocation) = Retrieve(String.Format("MaxAllocationId = {0}", maxallocationid), connectionStringName)
            If p_maxallocationList.Count = 0 Then
                Return Nothing
            End If
            Return p_maxallocationList(0)
        End Function

        ''' <summary>
        ''' Uses the default connection; returns Nothing when no row has this key.
        ''' </summary>
        Public Shared Function RetrieveByKey(maxallocationid As Integer) As p_MaxAllocation
            Dim p_maxallocation As p_MaxAllocation = RetrieveByKey(maxallocationid, String.Empty)
            Return p_maxallocation
        End Function

        ''' <summary>
        ''' Turns each reader row into one p_MaxAllocation, in reader order. Each of the ten columns
        ''' is looked up by name, so the query must return all of them, as select * in Retrieve
        ''' does; a NULL column leaves the property as a new p_MaxAllocation has it.
        ''' </summary>
        Private Shared Function BuildList(dataReader As DbDataReader) As List(Of p_MaxAllocation)
            Dim p_maxallocationList As New List(Of p_MaxAllocation)

            While dataReader.Read()
                Dim p_maxallocation As New p_MaxAllocation()
                If Not IsDBNull(dataReader("MaxAllocationId")) Then
                    p_maxallocation.MaxAllocationId = CType(dataReader("MaxAllocationId"), Integer)
                End If
                If Not IsDBNull(dataReader("LoanTypeId")) Then
                    p_maxallocation.LoanTypeId = CType(dataReader("LoanTypeId"), Integer)
                End If
                If Not IsDBNull(dataReader("ApplicableDate")) Then
                    ' Date is the VB alias for DateTime, matching the DbType.DateTime parameters
                    ' used when writing.
                    p_maxallocation.ApplicableDate = CType(dataReader("ApplicableDate"), Date)
                End If
                If Not IsDBNull(dataReader("Percentage")) Then
                    p_maxallocation.Percentage = CType(dataReader("Percentage"), Decimal)
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    p_maxallocation.Remarks = CType(dataReader("Remarks"), String)
                End If
                If Not IsDBNull(dataReader("Status")) Then
                    p_maxallocation.Status = CType(dataReader("Status"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    p_maxallocation.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    p_maxallocation.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    p_maxallocation.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    p_maxallocation.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If
                p_maxallocationList.Add(p_maxallocation)
            End While

            Return p_maxallocationList
        End Function

        ''' <summary>
        ''' Maps DataTable rows to objects by reflection, matching each public property of
        ''' p_MaxAllocation to a column of the same name. Every property needs such a column or
        ''' dr(pi.Name) throws, and each non-null cell must already have a type SetValue accepts for
        ''' that property. An empty table returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(dt As DataTable) As List(Of p_MaxAllocation)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If
            Dim p_maxallocationList As New List(Of p_MaxAllocation)
            Dim p_maxallocation As New p_MaxAllocation()
            ' Property metadata is read once and reused for every row; the instance created above
            ' only supplies the type and is replaced on the first row.
            Dim propertyInfos As Reflection.PropertyInfo() = p_maxallocation.[GetType]().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                p_maxallocation = New p_MaxAllocation()
                For Each pi As Reflection.PropertyInfo In propertyInfos
                    If dr(pi.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, which leaves a Nullable property without a
                        ' value.
                        pi.SetValue(p_maxallocation, Nothing, Nothing)
                    Else
                        pi.SetValue(p_maxallocation, dr(pi.Name), Nothing)
                    End If
                Next
                p_maxallocationList.Add(p_maxallocation)
            Next

            p_maxallocation = Nothing
            propertyInfos = Nothing

            Return p_maxallocationList
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's runtime type
        ''' and one row per item. An empty list returns Nothing, and the list itself must not be
        ''' Nothing, because Count is read first.
        ''' </summary>
        Public Shared Function ToDataTable(p_maxallocationList As List(Of p_MaxAllocation)) As DataTable
            If p_maxallocationList.Count = 0 Then
                Return Nothing
            End If

            Dim propertyInfos As Reflection.PropertyInfo() = p_maxallocationList(0).[GetType]().GetProperties()
            Dim table As New DataTable()
            Dim row As DataRow

            For i As Integer = 0 To propertyInfos.Length - 1
                Dim propertyInfo As Reflection.PropertyInfo = propertyInfos(i)

                If propertyInfo.PropertyType.IsGenericType Then
                    ' DataColumn does not accept Nullable types, so a generic property type is
                    ' unwrapped to its argument by text: "System.Nullable`1[System.Int32]" is cut
                    ' at "[" and stripped of brackets to "System.Int32", which Type.GetType
                    ' resolves ignoring case and without throwing.
                    table.Columns.Add(New DataColumn(propertyInfo.Name, Type.GetType(propertyInfo.PropertyType.ToString().Substring(propertyInfo.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    table.Columns.Add(New DataColumn(propertyInfo.Name, propertyInfo.PropertyType))
                End If
            Next

            For i As Integer = 0 To p_maxallocationList.Count - 1
                Dim p_maxallocation As p_MaxAllocation = p_maxallocationList(i)
                row = table.NewRow()

                For Each propertyInfo As Reflection.PropertyInfo In propertyInfos
                    ' Nothing, including a Nullable without a value, is written as DBNull, which
                    ' is how a DataTable marks a missing value.
                    If propertyInfo.GetValue(p_maxallocation, Nothing) Is Nothing Then
                        row(propertyInfo.Name) = DBNull.Value
                    Else
                        row(propertyInfo.Name) = propertyInfo.GetValue(p_maxallocation, Nothing)
                    End If
                Next
                table.Rows.Add(row)
            Next

            row = Nothing
            propertyInfos = Nothing

            Return table
        End Function
    End Class
End Namespace
