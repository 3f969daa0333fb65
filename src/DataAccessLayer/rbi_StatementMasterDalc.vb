Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the rbi_StatementMaster table that keep no state between calls.
''' Every public Insert, Update and Delete overload fills in defaults and forwards to the one main
''' method for that operation. Nothing as the transaction means the call runs on, and closes, its
''' own connection. An empty connection name means the configured default, and Nothing or empty
''' criteria means matching by StatementMasterId.
''' </summary>
Public Class rbi_StatementMasterDalc


#Region "Insert Overloads"

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster)
        ' An Integer initialized from Nothing holds 0; the main Insert overwrites it with the new
        ' identity, and this overload then discards it.
        Dim StatementMasterId As Integer = Nothing
        Insert(rbi_statementmaster, Nothing, String.Empty, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal connectionStringName As String)
        Dim StatementMasterId As Integer = Nothing
        Insert(rbi_statementmaster, Nothing, connectionStringName, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByRef StatementMasterId As Integer)
        ' The caller's ByRef variable receives the generated StatementMasterId once the insert has
        ' run.
        Insert(rbi_statementmaster, Nothing, String.Empty, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal connectionStringName As String, ByRef StatementMasterId As Integer)
        Insert(rbi_statementmaster, Nothing, connectionStringName, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction, ByRef StatementMasterId As Integer)
        ' The command joins the caller's transaction, so committing, rolling back and closing its
        ' connection stay with the caller.
        Insert(rbi_statementmaster, transaction, String.Empty, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim StatementMasterId As Integer = Nothing
        Insert(rbi_statementmaster, transaction, connectionStringName, StatementMasterId)
    End Sub

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction)
        Dim StatementMasterId As Integer = Nothing
        Insert(rbi_statementmaster, transaction, String.Empty, StatementMasterId)
    End Sub

#End Region

#Region "Main Insert"

    ''' <summary>
    ''' Inserts a record into the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StatementMasterId As Integer)
        Dim db As Database
        ' A null or empty name selects the connection string named by
        ' ConfigManager.ConnectionStringName; any other value must name a configured connection
        ' string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim BaseSql As New StringBuilder
        ' StatementMasterId is left out of the column list so the database generates it. On SQL
        ' Server the finished text reads "insert into rbi_StatementMaster([Caption], [IsActive])
        ' values( @Caption,@IsActive) select scope_identity()", with BuildParameterName supplying
        ' the provider's prefix.
        BaseSql.Append("insert into rbi_StatementMaster(")
        BaseSql.Append("[Caption], [IsActive]")
        BaseSql.Append(") values( ")
        BaseSql.AppendFormat("{0}", db.BuildParameterName("Caption"))
        BaseSql.AppendFormat(",{0}", db.BuildParameterName("IsActive"))
        BaseSql.Append(")")
        ' The trailing select runs in the same batch, so scope_identity returns the identity
        ' produced by this insert, and ExecuteScalar hands back that single value.
        BaseSql.Append(" select scope_identity()")
        sqlCommand = db.GetSqlStringCommand(BaseSql.ToString)
        Dim objCaption As Object
        ' Both columns are always written, unlike in Update: a Nothing Caption becomes DBNull, so
        ' the column is stored as NULL rather than the parameter being left out.
        If rbi_statementmaster.Caption IsNot Nothing Then
            objCaption = rbi_statementmaster.Caption
        Else
            objCaption = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("Caption"), DbType.String, objCaption)
        Dim objIsActive As Object
        ' As with Caption, a Nothing IsActive is sent as DBNull so the placeholder written above
        ' always has a bound value.
        If rbi_statementmaster.IsActive IsNot Nothing Then
            objIsActive = rbi_statementmaster.IsActive
        Else
            objIsActive = DBNull.Value
        End If
        db.AddInParameter(sqlCommand, db.BuildParameterName("IsActive"), DbType.Boolean, objIsActive)
        Try
            If transaction Is Nothing Then
                ' scope_identity yields a numeric value, so CInt narrows it to Integer before it
                ' reaches the ByRef argument.
                StatementMasterId = CInt(db.ExecuteScalar(sqlCommand))
            Else
                StatementMasterId = CInt(db.ExecuteScalar(sqlCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only to calls without a transaction; a transaction's connection must
            ' stay open for the caller's later commands and its commit.
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Sub

#End Region

#Region "Update Overloads"

    ''' <summary>
    ''' Updates a record in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster) As Integer
        ' Nothing criteria makes the main Update match the row by
        ' rbi_statementmaster.StatementMasterId.
        Dim result As Integer = Update(rbi_statementmaster, Nothing, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction) As Integer
        ' Updates by key inside the caller's transaction; the main Update leaves that connection
        ' open.
        Dim result As Integer = Update(rbi_statementmaster, Nothing, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates a record in the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(rbi_statementmaster, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Updates records in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal criteria As String) As Integer
        ' The criteria is SQL text used verbatim as the WHERE clause, so every matching row gets
        ' the same new values.
        Dim result As Integer = Update(rbi_statementmaster, criteria, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Updates records in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(rbi_statementmaster, criteria, Nothing, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Updates records in rbi_StatementMaster table.
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Update(rbi_statementmaster, criteria, transaction, String.Empty)
        Return result
    End Function

#End Region

#Region "Main Update"

    ''' <summary>
    ''' Updates a record in the rbi_StatementMaster table
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Update(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim sqlCommand As DbCommand
        Dim BaseSql As New StringBuilder
        ' Only properties that are not Nothing go into the SET list, so a Nothing property leaves
        ' its stored value unchanged; this method can't set a column to NULL.
        If rbi_statementmaster.Caption IsNot Nothing Then
            ' A comma is added only when an earlier assignment exists. With both properties set
            ' the list is "Caption = @Caption, IsActive = @IsActive"; with only IsActive set it is
            ' "IsActive = @IsActive".
            If Not String.IsNullOrEmpty(BaseSql.ToString) Then
                BaseSql.Append(", ")
            End If
            BaseSql.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If
        If rbi_statementmaster.IsActive IsNot Nothing Then
            If Not String.IsNullOrEmpty(BaseSql.ToString) Then
                BaseSql.Append(", ")
            End If
            BaseSql.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
        End If
        ' With nothing to set, no statement is sent and 0 is returned, the same result as an
        ' update that matched no rows.
        If String.IsNullOrEmpty(BaseSql.ToString) Then
            Return 0
        End If
        ' Empty criteria matches the model's StatementMasterId through a parameter; otherwise the
        ' criteria text becomes the WHERE clause and StatementMasterId is ignored.
        If String.IsNullOrEmpty(criteria) Then
            BaseSql.AppendFormat("  where  StatementMasterId = {0}", db.BuildParameterName("StatementMasterId"))
        Else
            BaseSql.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted only now because the emptiness check above had to see the SET
        ' list alone. A finished statement looks like "update rbi_StatementMaster set Caption =
        ' @Caption  where  StatementMasterId = @StatementMasterId".
        BaseSql.Insert(0, "update rbi_StatementMaster set ")
        sqlCommand = db.GetSqlStringCommand(BaseSql.ToString)
        ' Parameters are added under exactly the conditions that wrote their placeholders, so each
        ' placeholder in the text has one bound value.
        If rbi_statementmaster.Caption IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("Caption"), DbType.String, rbi_statementmaster.Caption)
        End If
        If rbi_statementmaster.IsActive IsNot Nothing Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("IsActive"), DbType.Boolean, rbi_statementmaster.IsActive)
        End If
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("StatementMasterId"), DbType.Int32, rbi_statementmaster.StatementMasterId)
        End If
        Dim result As Integer
        Try
            ' ExecuteNonQuery returns the number of affected rows, which becomes the function's
            ' result.
            If transaction Is Nothing Then
                result = db.ExecuteNonQuery(sqlCommand)
            Else
                result = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return result
    End Function

#End Region

#Region "Public Delete Overloads"

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a composite primary key.
    ''' </summary>
    Public Shared Function Delete(ByVal rbi_statementmaster As rbi_StatementMaster) As Integer
        ' Nothing criteria makes the main Delete remove the row whose StatementMasterId matches
        ' this object.
        Dim result As Integer = Delete(rbi_statementmaster, Nothing, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a composite primary key.
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Delete(rbi_statementmaster, Nothing, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a composite primary key.
    ''' using a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(rbi_statementmaster, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' These criteria overloads pass Nothing for the model, and the main Delete reads the model
        ' only when criteria is empty, so the criteria given here must not be empty.
        Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result
    End Function

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table 
    ''' by a criteria using a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return result
    End Function

#End Region

#Region "Main Delete"

    ''' <summary>
    ''' Deletes a record from the rbi_StatementMaster table
    ''' by a criteria using a transaction.
    ''' </summary>
    Public Shared Function Delete(ByVal rbi_statementmaster As rbi_StatementMaster, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim BaseSql As New StringBuilder
        BaseSql.AppendFormat("delete from rbi_StatementMaster")
        ' This makes the same choice as Update: empty criteria deletes by key through a parameter,
        ' and any other criteria text is appended after "where" as written.
        If String.IsNullOrEmpty(criteria) Then
            BaseSql.AppendFormat(" where StatementMasterId =  {0}", db.BuildParameterName("StatementMasterId"))
        Else
            BaseSql.AppendFormat(" where {0}", criteria)
        End If
        Dim sqlCommand As DbCommand = db.GetSqlStringCommand(BaseSql.ToString)
        ' In this branch rbi_statementmaster must not be Nothing, since its StatementMasterId
        ' supplies the key value.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(sqlCommand, db.BuildParameterName("StatementMasterId"), DbType.Int32, rbi_statementmaster.StatementMasterId)
        End If
        Dim Result As Integer
        Try
            If transaction Is Nothing Then
                Result = db.ExecuteNonQuery(sqlCommand)
            Else
                Result = db.ExecuteNonQuery(sqlCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If sqlCommand.Connection IsNot Nothing Then
                    If sqlCommand.Connection.State = ConnectionState.Open Then
                        sqlCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        ' Result counts the deleted rows; 0 means nothing matched.
        Return Result
    End Function

#End Region

#Region "Retrieve Overloads"

    ''' <summary>
    ''' Retrieves a record in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of rbi_StatementMaster)
        ' Empty criteria returns every row; otherwise the text follows " where " unchanged, so
        ' "IsActive = 1" gives "select * from rbi_StatementMaster where IsActive = 1".
        Dim Sql As String = "select * from rbi_StatementMaster"
        If Not String.IsNullOrEmpty(criteria) Then
            Sql += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList reads every row before Return, and Finally then closes the reader, so the
            ' caller receives a complete list with no open reader.
            dataReader = db.ExecuteReader(CommandType.Text, Sql)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a record in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of rbi_StatementMaster)
        ' Passes no criteria and the default connection, so every row in the table comes back.
        Dim result As List(Of rbi_StatementMaster) = Retrieve(String.Empty, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Retrieves a record in the rbi_StatementMaster table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of rbi_StatementMaster)
        Dim result As List(Of rbi_StatementMaster) = Retrieve(criteria, String.Empty)
        Return result
    End Function

#End Region

#Region "Retrieve By Key Overloads"

    ''' <summary>
    ''' Retrieves a record into the rbi_StatementMaster table
    ''' by a composite primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal statementmasterid As Int32, ByVal connectionStringName As String) As rbi_StatementMaster
        ' The key is formatted into the criteria text, so 42 gives "StatementMasterId = 42". Only
        ' the first row of the result is returned, or Nothing when none matches.
        Dim objects As List(Of rbi_StatementMaster) = Retrieve(String.Format("StatementMasterId = {0}", statementmasterid), connectionStringName)
        If objects.Count = 0 Then
            Return Nothing
        End If
        Return objects(0)
    End Function

#End Region

#Region "Retrieve By Key Overloads"

    ''' <summary>
    ''' Retrieves a record into the rbi_StatementMaster table
    ''' by a composite primary key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal statementmasterid As Int32) As rbi_StatementMaster
        Dim result As rbi_StatementMaster = RetrieveByKey(statementmasterid, String.Empty)
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Maps each reader row to a new model by column name. The result set must contain
    ''' StatementMasterId, Caption and IsActive, and an empty reader yields an empty list.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of rbi_StatementMaster)
        Dim reader As IDataReader = dataReader
        Dim objects As List(Of rbi_StatementMaster) = New List(Of rbi_StatementMaster)
        Dim obj As rbi_StatementMaster
        While reader.Read
            obj = New rbi_StatementMaster
            ' Testing IsDBNull first matters because CInt, CStr or CBool on DBNull throws; a NULL
            ' column just leaves that property at the model's default.
            If Not IsDBNull(reader("StatementMasterId")) Then obj.StatementMasterId = CInt(reader("StatementMasterId"))
            If Not IsDBNull(reader("Caption")) Then obj.Caption = CStr(reader("Caption"))
            If Not IsDBNull(reader("IsActive")) Then obj.IsActive = CBool(reader("IsActive"))
            objects.Add(obj)
        End While
        Return objects
    End Function

    'Convert Datatable to List of Objects
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of rbi_StatementMaster)
        ' An empty table yields Nothing, not an empty list, so callers must test for Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim orderMaster As rbi_StatementMaster
        Dim listrbi_StatementMaster As List(Of rbi_StatementMaster)
        orderMaster = New rbi_StatementMaster()
        ' Property metadata is read once from a throwaway instance and reused for every row.
        Dim propertyInfos As Reflection.PropertyInfo() = orderMaster.GetType.GetProperties
        Dim row As DataRow
        listrbi_StatementMaster = New List(Of rbi_StatementMaster)
        For RecordCounter As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(RecordCounter)
            orderMaster = New rbi_StatementMaster()
            ' Each public property of the model needs a same-named column in dt or the row lookup
            ' throws; a DBNull cell becomes Nothing.
            For Each info As Reflection.PropertyInfo In propertyInfos
                If row(info.Name) Is System.DBNull.Value Then
                    info.SetValue(orderMaster, Nothing, Nothing)
                Else
                    ' The cell value is assigned as it is, so its type must be assignable to the
                    ' property's type or SetValue throws.
                    info.SetValue(orderMaster, row(info.Name), Nothing)
                End If
            Next
            listrbi_StatementMaster.Add(orderMaster)
        Next
        orderMaster = Nothing
        propertyInfos = Nothing
        Return listrbi_StatementMaster
    End Function

    'Convert List of Objects to Datatable
    Public Shared Function ToDataTable(ByVal rbi_statementmasterList As List(Of rbi_StatementMaster)) As DataTable
        ' An empty list yields Nothing instead of an empty table.
        If rbi_statementmasterList.Count = 0 Then
            Return Nothing
        End If
        ' Columns come from the runtime type of the first element, in the order GetProperties
        ' returns them.
        Dim propertyInfos As Reflection.PropertyInfo() = rbi_statementmasterList(0).GetType.GetProperties
        Dim dataTable As DataTable = New DataTable()
        For intCounter As Integer = 0 To propertyInfos.Length - 1
            If propertyInfos(intCounter).PropertyType.IsGenericType Then ' If Nullable 
                ' The underlying type is cut out of the type name.
                ' "System.Nullable`1[System.Int32]" becomes "[System.Int32]" from the bracket
                ' onward, then "System.Int32" once the brackets are removed, and Type.GetType
                ' resolves it without throwing and ignoring case.
                dataTable.Columns.Add(New DataColumn(propertyInfos(intCounter).Name, Type.GetType(propertyInfos(intCounter).PropertyType.ToString.Substring(propertyInfos(intCounter).PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn(propertyInfos(intCounter).Name, propertyInfos(intCounter).PropertyType))
            End If
        Next

        Dim dataRow As DataRow
        Dim intRecorderCounter As Integer = 0
        While intRecorderCounter < rbi_statementmasterList.Count
            Dim info As rbi_StatementMaster = rbi_statementmasterList(intRecorderCounter)
            dataRow = dataTable.NewRow()

            For intCounter As Integer = 0 To propertyInfos.Length - 1
                ' Nothing values are stored as DBNull, so the table marks them as missing the same
                ' way a database NULL would be.
                If propertyInfos(intCounter).GetValue(info, Nothing) Is Nothing Then
                    dataRow(propertyInfos(intCounter).Name) = DBNull.Value
                Else
                    dataRow(propertyInfos(intCounter).Name) = propertyInfos(intCounter).GetValue(info, Nothing)
                End If
            Next

            dataTable.Rows.Add(dataRow)
            intRecorderCounter += 1
        End While
        dataRow = Nothing
        propertyInfos = Nothing
        Return dataTable
    End Function

End Class
End Namespace
