Imports System
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Maps sh_Nominee objects to and from the sh_Nominee table through Enterprise Library Database
''' objects, using shared methods that keep no state between calls. Each operation's overloads
''' funnel into one full method that picks the database, builds parameterized SQL and runs it on its
''' own connection or on a caller's DbTransaction. An empty connection string name falls back to
''' ConfigManager.ConnectionStringName. Update and Delete match one row by NomineeId unless a
''' criteria string is given, which is placed after "where" as is. Retrieve reads rows through
''' BuildList, and two reflection helpers convert between lists and DataTables.
''' </summary>
Public Class sh_NomineeDalc
    
    ''' <summary>
    ''' The Insert overloads differ only in which of transaction, connection string name and
    ''' NomineeId output they accept. Overloads without the ByRef NomineeId receive the new identity
    ''' in a local and discard it.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee)
        Dim NomineeId As Integer = 0
        sh_NomineeDalc.Insert(sh_nominee, Nothing, String.Empty, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal connectionStringName As String)
        Dim NomineeId As Integer = 0
        sh_NomineeDalc.Insert(sh_nominee, Nothing, connectionStringName, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByRef NomineeId As Integer)
        sh_NomineeDalc.Insert(sh_nominee, Nothing, String.Empty, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal connectionStringName As String, ByRef NomineeId As Integer)
        sh_NomineeDalc.Insert(sh_nominee, Nothing, connectionStringName, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction, ByRef NomineeId As Integer)
        sh_NomineeDalc.Insert(sh_nominee, transaction, String.Empty, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim NomineeId As Integer = 0
        sh_NomineeDalc.Insert(sh_nominee, transaction, connectionStringName, NomineeId)
    End Sub
    
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction)
        Dim NomineeId As Integer = 0
        sh_NomineeDalc.Insert(sh_nominee, transaction, String.Empty, NomineeId)
    End Sub
    
    ''' <summary>
    ''' Builds an insert of all seven non-key columns followed by "select scope_identity()", so one
    ''' ExecuteScalar call both inserts the row and returns the identity generated for it. That
    ''' value is converted to Integer and written to NomineeId. With a transaction the statement
    ''' runs on that transaction's connection; without one the database object supplies the
    ''' connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef NomineeId As Integer)
        Dim database As Database
        ' String.IsNullOrEmpty treats Nothing and an empty string alike, so either one selects the
        ' configured default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim objValue As Object
        Dim strSQL As StringBuilder = New StringBuilder()
        strSQL.Append("insert into sh_Nominee(")
        strSQL.Append("[MemberId], [NomineeName], [Address1], [Address2], [Address3], [Age], [Relation]")
        strSQL.Append(") values( ")
        ' Placeholder names come from BuildParameterName, so the SQL text and the AddInParameter
        ' calls below use the same provider-specific names. The placeholders must follow the order
        ' of the column list above.
        strSQL.AppendFormat("{0}", database.BuildParameterName("MemberId"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("NomineeName"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("Address1"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("Address2"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("Address3"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("Age"))
        strSQL.AppendFormat(", {0}", database.BuildParameterName("Relation"))
        strSQL.Append(")")
        strSQL.Append(" select scope_identity()")
        cmd = database.GetSqlStringCommand(strSQL.ToString())
        ' Every column is always bound. A property with no value (a Nothing string or an empty
        ' Nullable) is sent as DBNull, so the column is stored as NULL rather than left out of the
        ' insert.
        If sh_nominee.MemberId.HasValue Then
            objValue = sh_nominee.MemberId
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("MemberId"), DbType.Int32, objValue)
        If Not sh_nominee.NomineeName Is Nothing Then
            objValue = sh_nominee.NomineeName
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("NomineeName"), DbType.String, objValue)
        If Not sh_nominee.Address1 Is Nothing Then
            objValue = sh_nominee.Address1
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Address1"), DbType.String, objValue)
        If Not sh_nominee.Address2 Is Nothing Then
            objValue = sh_nominee.Address2
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Address2"), DbType.String, objValue)
        If Not sh_nominee.Address3 Is Nothing Then
            objValue = sh_nominee.Address3
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Address3"), DbType.String, objValue)
        If sh_nominee.Age.HasValue Then
            objValue = sh_nominee.Age
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Age"), DbType.Int32, objValue)
        If sh_nominee.Relation.HasValue Then
            objValue = sh_nominee.Relation
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(cmd, database.BuildParameterName("Relation"), DbType.Int32, objValue)
        Try
            If (transaction Is Nothing) Then
                NomineeId = CType(database.ExecuteScalar(cmd), Integer)
            Else
                NomineeId = CType(database.ExecuteScalar(cmd, transaction), Integer)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' An open connection still attached to the command is closed only when no transaction
            ' was passed. A transaction's connection belongs to the caller and must stay open
            ' until the caller commits or rolls back.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub
    
    ''' <summary>
    ''' Without criteria, the Update overloads match the row on sh_nominee.NomineeId. With criteria,
    ''' that text becomes the whole where clause instead.
    ''' </summary>
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, Nothing, Nothing, String.Empty)
    End Function
    
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, Nothing, transaction, String.Empty)
    End Function
    
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, Nothing, transaction, connectionStringName)
    End Function
    
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal criteria As String) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, criteria, Nothing, String.Empty)
    End Function
    
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, criteria, Nothing, connectionStringName)
    End Function
    
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return sh_NomineeDalc.Update(sh_nominee, criteria, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' Builds a partial update in which only properties that carry a value appear in the SET list,
    ''' so Nothing strings and empty Nullables leave their columns untouched. Integer.MinValue in
    ''' MemberId, Age or Relation sets that column to NULL. Returns the number of rows affected, or
    ''' 0 without contacting the database when no property is set. sh_nominee must not be Nothing,
    ''' because every branch reads it.
    ''' </summary>
    Public Shared Function Update(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim strSQL As StringBuilder = New StringBuilder()
        If sh_nominee.MemberId.HasValue Then
            ' The builder stays empty until the first assignment, so a comma goes only before each
            ' later one. For example, with NomineeName and Age set the text becomes "NomineeName =
            ' p1, Age = p2", where p1 and p2 are the provider's parameter names.
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("MemberId = {0}", database.BuildParameterName("MemberId"))
        End If
        If Not sh_nominee.NomineeName Is Nothing Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("NomineeName = {0}", database.BuildParameterName("NomineeName"))
        End If
        If Not sh_nominee.Address1 Is Nothing Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("Address1 = {0}", database.BuildParameterName("Address1"))
        End If
        If Not sh_nominee.Address2 Is Nothing Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("Address2 = {0}", database.BuildParameterName("Address2"))
        End If
        If Not sh_nominee.Address3 Is Nothing Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("Address3 = {0}", database.BuildParameterName("Address3"))
        End If
        If sh_nominee.Age.HasValue Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("Age = {0}", database.BuildParameterName("Age"))
        End If
        If sh_nominee.Relation.HasValue Then
            If Not String.IsNullOrEmpty(strSQL.ToString()) Then
                strSQL.Append(", ")
            End If
            strSQL.AppendFormat("Relation = {0}", database.BuildParameterName("Relation"))
        End If

        ' When no property is set there is no SET list, and returning 0 here avoids sending a
        ' statement of the form "update ... set where".
        If strSQL.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            ' With no criteria, the key parameter is bound later from sh_nominee.NomineeId. With
            ' criteria, no key parameter is bound and every row matching the criteria receives the
            ' same values.
            strSQL.AppendFormat("  where  NomineeId = {0}", database.BuildParameterName("NomineeId"))
        Else
            strSQL.AppendFormat(" where {0}", criteria)
        End If
        ' The statement prefix is inserted only now because the builder's emptiness served as the
        ' first-assignment test above.
        strSQL.Insert(0, "update sh_Nominee set ")
        cmd = database.GetSqlStringCommand(strSQL.ToString())
        ' The parameter blocks repeat the HasValue and Nothing tests of the SET list, so exactly
        ' the placeholders written there get bound. For example, MemberId = Integer.MinValue binds
        ' DBNull and the column becomes NULL, while MemberId = 7 binds 7.
        If sh_nominee.MemberId.HasValue Then
            If (sh_nominee.MemberId.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("MemberId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("MemberId"), DbType.Int32, sh_nominee.MemberId)
            End If
        End If
        ' String columns have no sentinel value. An empty string is written as an empty string,
        ' and only Nothing leaves the column out.
        If Not sh_nominee.NomineeName Is Nothing Then
            database.AddInParameter(cmd, database.BuildParameterName("NomineeName"), DbType.String, sh_nominee.NomineeName)
        End If
        If Not sh_nominee.Address1 Is Nothing Then
            database.AddInParameter(cmd, database.BuildParameterName("Address1"), DbType.String, sh_nominee.Address1)
        End If
        If Not sh_nominee.Address2 Is Nothing Then
            database.AddInParameter(cmd, database.BuildParameterName("Address2"), DbType.String, sh_nominee.Address2)
        End If
        If Not sh_nominee.Address3 Is Nothing Then
            database.AddInParameter(cmd, database.BuildParameterName("Address3"), DbType.String, sh_nominee.Address3)
        End If
        If sh_nominee.Age.HasValue Then
            If (sh_nominee.Age.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("Age"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("Age"), DbType.Int32, sh_nominee.Age)
            End If
        End If
        If sh_nominee.Relation.HasValue Then
            If (sh_nominee.Relation.Value = Integer.MinValue) Then
                database.AddInParameter(cmd, database.BuildParameterName("Relation"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(cmd, database.BuildParameterName("Relation"), DbType.Int32, sh_nominee.Relation)
            End If
        End If
        ' This repeats the condition used to choose the where clause, so the NomineeId parameter
        ' exists only when the statement refers to it.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(cmd, database.BuildParameterName("NomineeId"), DbType.Int32, sh_nominee.NomineeId)
        End If
        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the affected row count, and that count is what callers
                ' of Update receive.
                Return database.ExecuteNonQuery(cmd)
            Else
                Return database.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' The object-based overloads delete by NomineeId. The criteria-based ones pass Nothing for the
    ''' object and rely on the criteria text alone.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee) As Integer
        Return sh_NomineeDalc.Delete(sh_nominee, Nothing, Nothing, String.Empty)
    End Function
    
    Public Shared Function Delete(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction) As Integer
        Return sh_NomineeDalc.Delete(sh_nominee, Nothing, transaction, String.Empty)
    End Function
    
    Public Shared Function Delete(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return sh_NomineeDalc.Delete(sh_nominee, Nothing, transaction, connectionStringName)
    End Function
    
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return sh_NomineeDalc.Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return sh_NomineeDalc.Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return sh_NomineeDalc.Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    
    ''' <summary>
    ''' Deletes by key when criteria is empty, otherwise by the criteria text, and returns the
    ''' number of rows removed. The criteria overloads pass sh_nominee as Nothing, so an empty
    ''' criteria string through them reaches the key path and reads NomineeId from Nothing, which
    ''' raises NullReferenceException. With non-empty criteria the object is never read.
    ''' </summary>
    Public Shared Function Delete(ByVal sh_nominee As Pelravia.Bank.Model.sh_Nominee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim strSQL As StringBuilder = New StringBuilder()
        strSQL.AppendFormat("delete from sh_Nominee")
        If String.IsNullOrEmpty(criteria) Then
            strSQL.AppendFormat(" where NomineeId =  {0}", database.BuildParameterName("NomineeId"))
        Else
            strSQL.AppendFormat(" where {0}", criteria)
        End If
        cmd = database.GetSqlStringCommand(strSQL.ToString())
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(cmd, database.BuildParameterName("NomineeId"), DbType.Int32, sh_nominee.NomineeId)
        End If
        Try
            If (transaction Is Nothing) Then
                Return database.ExecuteNonQuery(cmd)
            Else
                Return database.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If ((transaction Is Nothing) _
                        AndAlso ((Not (cmd.Connection) Is Nothing) _
                        AndAlso (cmd.Connection.State = ConnectionState.Open))) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Runs "select *" with the optional criteria appended after " where ", so BuildList can find
    ''' each column it reads by name. The reader is closed in Finally even when BuildList throws
    ''' partway. An empty result gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.sh_Nominee)
        Dim strSQL As String = ("select * from sh_Nominee")
        If Not String.IsNullOrEmpty(criteria) Then
            strSQL = (strSQL + (" where " + criteria))
        End If
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            dataReader = database.ExecuteReader(CommandType.Text, strSQL)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If ((Not (dataReader) Is Nothing) _
                        AndAlso Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function
    
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.sh_Nominee)
        Return sh_NomineeDalc.Retrieve(String.Empty, String.Empty)
    End Function
    
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.sh_Nominee)
        Return sh_NomineeDalc.Retrieve(criteria, String.Empty)
    End Function
    
    Public Shared Function RetrieveByKey(ByVal nomineeid As Integer) As Pelravia.Bank.Model.sh_Nominee
        Return sh_NomineeDalc.RetrieveByKey(nomineeid, String.Empty)
    End Function
    
    Public Shared Function RetrieveByKey(ByVal nomineeid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.sh_Nominee
        ' The key is formatted as a numeric literal; for example, 42 gives the criteria "NomineeId
        ' = 42". The first row is returned, or Nothing when no row matches.
        Dim list As List(Of Pelravia.Bank.Model.sh_Nominee) = sh_NomineeDalc.Retrieve(String.Format("NomineeId = {0}", nomineeid), connectionStringName)
        If list.Count = 0 Then
            Return Nothing
        End If
        Return list(0)
    End Function
    
    ''' <summary>
    ''' Creates one sh_Nominee per row, in reader order. Every column read here must be present in
    ''' the result set, because lookup is by name. A DBNull column is skipped, which leaves that
    ''' property as the parameterless constructor set it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.sh_Nominee)
        Dim list As List(Of Pelravia.Bank.Model.sh_Nominee) = New List(Of Pelravia.Bank.Model.sh_Nominee)()
        Do While dataReader.Read()
            Dim sh_nominee As Pelravia.Bank.Model.sh_Nominee = New Pelravia.Bank.Model.sh_Nominee()
            
            If Not (IsDBNull(dataReader("NomineeId"))) Then
                sh_nominee.NomineeId = CType(dataReader("NomineeId"), Integer)
            End If
            If Not (IsDBNull(dataReader("MemberId"))) Then
                sh_nominee.MemberId = CType(dataReader("MemberId"), Integer)
            End If
            If Not (IsDBNull(dataReader("NomineeName"))) Then
                sh_nominee.NomineeName = CType(dataReader("NomineeName"), String)
            End If
            If Not (IsDBNull(dataReader("Address1"))) Then
                sh_nominee.Address1 = CType(dataReader("Address1"), String)
            End If
            If Not (IsDBNull(dataReader("Address2"))) Then
                sh_nominee.Address2 = CType(dataReader("Address2"), String)
            End If
            If Not (IsDBNull(dataReader("Address3"))) Then
                sh_nominee.Address3 = CType(dataReader("Address3"), String)
            End If
            If Not (IsDBNull(dataReader("Age"))) Then
                sh_nominee.Age = CType(dataReader("Age"), Integer)
            End If
            If Not (IsDBNull(dataReader("Relation"))) Then
                sh_nominee.Relation = CType(dataReader("Relation"), Integer)
            End If
            list.Add(sh_nominee)
        Loop
        Return list
    End Function
    
    ''' <summary>
    ''' Copies each row into a new sh_Nominee by matching every public property to a column of the
    ''' same name, so the table needs a column for each property or the row indexer throws
    ''' ArgumentException. Cell values are assigned unchanged through reflection, so column types
    ''' must fit property types, and DBNull becomes Nothing. An empty table returns Nothing rather
    ''' than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.sh_Nominee)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim sh_nomineeList As List(Of Pelravia.Bank.Model.sh_Nominee) = New List(Of Pelravia.Bank.Model.sh_Nominee)()
        ' This first instance only supplies the property list, which is read once; each row gets a
        ' fresh instance inside the loop.
        Dim sh_nominee As Pelravia.Bank.Model.sh_Nominee = New Pelravia.Bank.Model.sh_Nominee()
        Dim properties() As System.Reflection.PropertyInfo = sh_nominee.GetType().GetProperties()
        Dim dr As DataRow
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            sh_nominee = New Pelravia.Bank.Model.sh_Nominee()
            For Each pi As System.Reflection.PropertyInfo In properties
                If (dr(pi.Name) Is DBNull.Value) Then
                    pi.SetValue(sh_nominee, Nothing, Nothing)
                Else
                    pi.SetValue(sh_nominee, dr(pi.Name), Nothing)
                End If
            Next pi
            sh_nomineeList.Add(sh_nominee)
        Next i
        sh_nominee = Nothing
        properties = Nothing
        Return sh_nomineeList
    End Function
    
    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of the first item's runtime type,
    ''' then adds one row per item. An empty list returns Nothing, and a list that is Nothing throws
    ''' when its Count is read.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal sh_nomineeList As List(Of Pelravia.Bank.Model.sh_Nominee)) As DataTable
        If (sh_nomineeList.Count = 0) Then
            Return Nothing
        End If
        Dim properties() As System.Reflection.PropertyInfo = sh_nomineeList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim i As Integer = 0
        Do While (i < properties.Length)
            Dim pi As System.Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so the underlying type is parsed out of
            ' the type name. For example, "System.Nullable`1[System.Int32]" is cut at "[" to
            ' "[System.Int32]", and stripping the brackets leaves "System.Int32". That name is
            ' then looked up with throwOnError False and ignoreCase True.
            If (pi.PropertyType.IsGenericType = True) Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            i = (i + 1)
        Loop
        Dim dr As DataRow
        For i = 0 To sh_nomineeList.Count - 1
            Dim sh_nominee As Pelravia.Bank.Model.sh_Nominee = sh_nomineeList(i)
            dr = dt.NewRow()
            For Each pi As System.Reflection.PropertyInfo In properties
                ' A Nullable property without a value boxes to Nothing, so it is stored as DBNull
                ' as well.
                If (pi.GetValue(sh_nominee, Nothing) Is Nothing) Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(sh_nominee, Nothing)
                End If
            Next pi
            dt.Rows.Add(dr)
        Next i
        dr = Nothing
        properties = Nothing
        Return dt
    End Function
End Class
End Namespace
