' Reads and writes rows of the d_DepositInsHeadSetting table for the matching model object,
' building SQL text at run time and binding field values as parameters. Every public overload
' funnels into one full Insert, Update, Delete or Retrieve method. That method picks a database
' from the given connection string name or, when the name is empty, from
' ConfigManager.ConnectionStringName. Writes run on their own or inside a caller's DbTransaction,
' while reads go through a data reader that BuildList turns into model objects. ToListOfObjects
' and ToDataTable convert between model lists and DataTables by matching property names to column
' names through reflection.
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Holds no state: every member is Shared, and each call creates its own Database and command, so
''' calls share nothing but a transaction the caller passes in.
''' </summary>
Public Class d_DepositInsHeadSettingDalc

#Region " Insert Overloads "

    ''' <summary>
    ''' Overloads that take no ByRef id pass a throwaway local, so the generated key is discarded.
    ''' Overloads that take no connection name pass String.Empty, which selects the configured
    ''' default.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting)
        Dim DepositInsHeadSettingId As Int32 = 0
        Insert(d_depositinsheadsetting, Nothing, String.Empty, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal connectionStringName As String)
        Dim DepositInsHeadSettingId As Int32 = 0
        Insert(d_depositinsheadsetting, Nothing, connectionStringName, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByRef DepositInsHeadSettingId As Int32)
        Insert(d_depositinsheadsetting, Nothing, String.Empty, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal connectionStringName As String, ByRef DepositInsHeadSettingId As Int32)
        Insert(d_depositinsheadsetting, Nothing, connectionStringName, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction, ByRef DepositInsHeadSettingId As Int32)
        Insert(d_depositinsheadsetting, transaction, String.Empty, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim DepositInsHeadSettingId As Int32 = 0
        Insert(d_depositinsheadsetting, transaction, connectionStringName, DepositInsHeadSettingId)
    End Sub

    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction)
        Dim DepositInsHeadSettingId As Int32 = 0
        Insert(d_depositinsheadsetting, transaction, String.Empty, DepositInsHeadSettingId)
    End Sub

    ''' <summary>
    ''' Inserts all six data columns in one statement and hands back the new row's generated key
    ''' through DepositInsHeadSettingId. The key column is never written, so the statement relies on
    ''' the table generating it.
    ''' </summary>
    Public Shared Sub Insert(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DepositInsHeadSettingId As Int32)

        Dim db As Database

        ' A Nothing or empty name falls back to the configured default name. Update, Delete and
        ' Retrieve repeat the same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As New StringBuilder

        sql.Append("insert into d_DepositInsHeadSetting(")

        sql.Append("[AccountHeadId], [PrintOrder], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sql.Append(") values( ")

        ' Placeholders come from BuildParameterName so they carry the provider's prefix. The same
        ' call is made again when the values are bound below, so the names in the text and in the
        ' parameter collection match.
        sql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))

        sql.AppendFormat(", {0}", db.BuildParameterName("PrintOrder"))

        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))

        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))

        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))

        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

        sql.Append(")")

        ' Batched after the insert so that ExecuteScalar returns the identity produced in this
        ' scope. SQL Server returns it as a decimal, which is why CInt is applied below.
        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString())

        Dim objParam As Object

        ' A field left as Nothing or holding DateTime.MinValue is stored as NULL. Any other
        ' MinValue is written as an ordinary value.
        If d_depositinsheadsetting.AccountHeadId.HasValue = True Then
            objParam = d_depositinsheadsetting.AccountHeadId
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, objParam)

        If d_depositinsheadsetting.PrintOrder.HasValue = True Then
            objParam = d_depositinsheadsetting.PrintOrder
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, objParam)

        If d_depositinsheadsetting.CreatedBy.HasValue = True Then
            objParam = d_depositinsheadsetting.CreatedBy
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objParam)

        If d_depositinsheadsetting.CreatedOn.HasValue = True AndAlso d_depositinsheadsetting.CreatedOn.Value <> DateTime.MinValue Then
            objParam = d_depositinsheadsetting.CreatedOn
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objParam)

        If d_depositinsheadsetting.LastModifiedBy.HasValue = True Then
            objParam = d_depositinsheadsetting.LastModifiedBy
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objParam)

        If d_depositinsheadsetting.LastModifiedOn.HasValue = True AndAlso d_depositinsheadsetting.LastModifiedOn.Value <> DateTime.MinValue Then
            objParam = d_depositinsheadsetting.LastModifiedOn
        Else
            objParam = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objParam)


        ' The ExecuteScalar overload depends on whether a transaction was passed; with one, the
        ' command runs on the caller's connection inside that transaction.
        Try

            If transaction Is Nothing Then
                DepositInsHeadSettingId = CInt(db.ExecuteScalar(cmd))
            Else
                DepositInsHeadSettingId = CInt(db.ExecuteScalar(cmd, transaction))
            End If

        Catch ex As Exception

            Throw ex

        Finally
            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection belongs to the caller and must stay open until the caller commits or
            ' rolls back. Update and Delete repeat this cleanup.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If

        End Try

    End Sub


#End Region

#Region " Update Overloads "

    ''' <summary>
    ''' A Nothing criteria makes the full method match the row by the object's own
    ''' DepositInsHeadSettingId.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting) As Integer
        Return Update(d_depositinsheadsetting, Nothing, Nothing, String.Empty)
    End Function


    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction) As Integer
        Return Update(d_depositinsheadsetting, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(d_depositinsheadsetting, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal criteria As String) As Integer
        Return Update(d_depositinsheadsetting, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(d_depositinsheadsetting, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(d_depositinsheadsetting, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a SET list from only the fields that have a value, so a field left as Nothing keeps
    ''' its stored value, while Int32.MinValue or DateTime.MinValue writes NULL. Returns the row
    ''' count from ExecuteNonQuery, or 0 without touching the database when no field is set.
    ''' Example: with only PrintOrder = 3 and LastModifiedBy = 7 set and no criteria, the text
    ''' becomes "update d_DepositInsHeadSetting set PrintOrder = p, LastModifiedBy = p  where
    ''' DepositInsHeadSettingId = p", where each p is the provider's parameter name.
    ''' </summary>
    Public Shared Function Update(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim cmd As DbCommand

        Dim sql As New StringBuilder

        If d_depositinsheadsetting.AccountHeadId.HasValue = True Then

            ' A comma goes before every assignment except the first, judged by whether anything
            ' has been appended yet.
            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))

        End If

        If d_depositinsheadsetting.PrintOrder.HasValue = True Then

            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("PrintOrder = {0}", db.BuildParameterName("PrintOrder"))

        End If

        If d_depositinsheadsetting.CreatedBy.HasValue = True Then

            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If

        If d_depositinsheadsetting.CreatedOn.HasValue = True Then

            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If

        If d_depositinsheadsetting.LastModifiedBy.HasValue = True Then

            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If

        If d_depositinsheadsetting.LastModifiedOn.HasValue = True Then

            If String.IsNullOrEmpty(sql.ToString()) = False Then
                sql.Append(", ")
            End If

            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If

        ' No field set means no SET clause, so the method returns early instead of sending an
        ' update with nothing to assign.
        If sql.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is matched by the object's key. A criteria string is inserted
        ' as written into the WHERE clause and may match many rows; in that case the object's key
        ' is ignored.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  DepositInsHeadSettingId = {0}", db.BuildParameterName("DepositInsHeadSettingId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The verb is prepended last because the SET list is known to be non-empty only after the
        ' check above.
        sql.Insert(0, "update d_DepositInsHeadSetting set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are added under the same HasValue tests that built the SET list, so each
        ' placeholder gets exactly one value. Changing one test without the matching one above
        ' would put the text and the parameters out of step.
        If d_depositinsheadsetting.AccountHeadId.HasValue = True Then

            ' Int32.MinValue is the marker for writing NULL here, because Nothing already means
            ' leave the column unchanged. In Insert, by contrast, MinValue is stored as an
            ' ordinary number.
            If d_depositinsheadsetting.AccountHeadId.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, d_depositinsheadsetting.AccountHeadId)
            End If
        End If

        If d_depositinsheadsetting.PrintOrder.HasValue = True Then

            If d_depositinsheadsetting.PrintOrder.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PrintOrder"), DbType.Int32, d_depositinsheadsetting.PrintOrder)
            End If
        End If

        If d_depositinsheadsetting.CreatedBy.HasValue = True Then

            If d_depositinsheadsetting.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, d_depositinsheadsetting.CreatedBy)
            End If
        End If

        If d_depositinsheadsetting.CreatedOn.HasValue = True Then

            If d_depositinsheadsetting.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_depositinsheadsetting.CreatedOn)
            End If
        End If

        If d_depositinsheadsetting.LastModifiedBy.HasValue = True Then

            If d_depositinsheadsetting.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, d_depositinsheadsetting.LastModifiedBy)
            End If
        End If

        If d_depositinsheadsetting.LastModifiedOn.HasValue = True Then

            If d_depositinsheadsetting.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_depositinsheadsetting.LastModifiedOn)
            End If
        End If

        ' Bound only when the key-based WHERE clause was chosen, mirroring the choice made while
        ' building the text.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("DepositInsHeadSettingId"), DbType.Int32, d_depositinsheadsetting.DepositInsHeadSettingId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region "Delete Overloads"

    ''' <summary>
    ''' Overloads that take an object delete by its key; overloads that take criteria pass Nothing
    ''' for the object.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting) As Integer
        Return Delete(d_depositinsheadsetting, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction) As Integer
        Return Delete(d_depositinsheadsetting, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(d_depositinsheadsetting, Nothing, transaction, connectionStringName)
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
    ''' Deletes by the object's key when criteria is empty, and otherwise by the criteria text,
    ''' which may remove any number of rows. Returns the affected row count. When criteria is empty
    ''' the object must be supplied, since its DepositInsHeadSettingId is read; when criteria is
    ''' given, the object is never touched.
    ''' </summary>
    Public Shared Function Delete(ByVal d_depositinsheadsetting As Pelravia.Bank.Model.d_DepositInsHeadSetting, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        Dim sql As New StringBuilder

        sql.AppendFormat("delete from d_DepositInsHeadSetting")

        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where DepositInsHeadSettingId =  {0}", db.BuildParameterName("DepositInsHeadSettingId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("DepositInsHeadSettingId"), DbType.Int32, d_depositinsheadsetting.DepositInsHeadSettingId)
        End If

        Try

            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing Then
                If cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If

        End Try

    End Function

#End Region

#Region " Retrieve Overloads "

    ''' <summary>
    ''' Selects every column of the table, with criteria appended after WHERE exactly as given when
    ''' it is not empty, and maps the rows through BuildList. BuildList reads the reader to the end
    ''' before the Finally block closes it, so the returned list is complete and no longer needs the
    ''' connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)

        Dim sql As String = "select * from d_DepositInsHeadSetting"

        If Not (String.IsNullOrEmpty(criteria)) Then sql += " where " & criteria

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' ExecuteReader is typed as IDataReader, so the result is cast for BuildList.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally

            If Not (dataReader Is Nothing) Then
                If (Not dataReader.IsClosed) Then dataReader.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' With no criteria, every row of the table is returned.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key; for example, 42 gives "DepositInsHeadSettingId =
    ''' 42". Returns Nothing when no row matches, and otherwise the first row of the result.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal depositinsheadsettingid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.d_DepositInsHeadSetting

        Dim list As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting) = Retrieve(String.Format("DepositInsHeadSettingId = {0}", depositinsheadsettingid), connectionStringName)

        If list.Count = 0 Then
            Return Nothing
        End If

        Return list(0)

    End Function

    Public Shared Function RetrieveByKey(ByVal depositinsheadsettingid As Int32) As Pelravia.Bank.Model.d_DepositInsHeadSetting
        Return RetrieveByKey(depositinsheadsettingid, String.Empty)
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Creates one model object per reader row and reads columns by name, so the reader must expose
    ''' all seven columns. A DBNull column is skipped, which leaves that property as the new object
    ''' initialised it. An empty reader yields an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)

        Dim d_depositinsheadsettingList As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting) = New List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)
        Dim d_depositinsheadsettingObject As Pelravia.Bank.Model.d_DepositInsHeadSetting

        While dataReader.Read()

            d_depositinsheadsettingObject = New Pelravia.Bank.Model.d_DepositInsHeadSetting

            If Not (IsDBNull(dataReader("DepositInsHeadSettingId"))) Then d_depositinsheadsettingObject.DepositInsHeadSettingId = CType(dataReader("DepositInsHeadSettingId"), Int32)
            If Not (IsDBNull(dataReader("AccountHeadId"))) Then d_depositinsheadsettingObject.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
            If Not (IsDBNull(dataReader("PrintOrder"))) Then d_depositinsheadsettingObject.PrintOrder = CType(dataReader("PrintOrder"), Int32)
            If Not (IsDBNull(dataReader("CreatedBy"))) Then d_depositinsheadsettingObject.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not (IsDBNull(dataReader("CreatedOn"))) Then d_depositinsheadsettingObject.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not (IsDBNull(dataReader("LastModifiedBy"))) Then d_depositinsheadsettingObject.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            If Not (IsDBNull(dataReader("LastModifiedOn"))) Then d_depositinsheadsettingObject.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            d_depositinsheadsettingList.Add(d_depositinsheadsettingObject)

        End While

        Return d_depositinsheadsettingList

    End Function

    ''' <summary>
    ''' Fills one new object per row by setting each public property from the column of the same
    ''' name, so every property of the model needs a matching column or the DataRow lookup raises an
    ''' error. DBNull becomes Nothing. An empty table returns Nothing rather than an empty list,
    ''' unlike BuildList.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)

        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim d_depositinsheadsettingList As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting) = New List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)

        ' This first instance only supplies the property list; a fresh object is created for each
        ' row below.
        Dim d_depositinsheadsettingObject As Pelravia.Bank.Model.d_DepositInsHeadSetting = New Pelravia.Bank.Model.d_DepositInsHeadSetting

        Dim props As Reflection.PropertyInfo() = d_depositinsheadsettingObject.GetType().GetProperties()

        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            d_depositinsheadsettingObject = New Pelravia.Bank.Model.d_DepositInsHeadSetting

            For Each prop As Reflection.PropertyInfo In props
                If dr(prop.Name) Is DBNull.Value Then
                    prop.SetValue(d_depositinsheadsettingObject, Nothing, Nothing)
                Else
                    ' The column value is assigned as it is, so its type must be assignable to the
                    ' property's type.
                    prop.SetValue(d_depositinsheadsettingObject, dr(prop.Name), Nothing)
                End If
            Next
            d_depositinsheadsettingList.Add(d_depositinsheadsettingObject)
        Next

        d_depositinsheadsettingObject = Nothing
        props = Nothing
        Return d_depositinsheadsettingList
    End Function

#End Region

#Region "Dataset Methods"

    ''' <summary>
    ''' Builds a table with one column per property of the first item's type, then adds one row per
    ''' item, writing Nothing as DBNull. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal d_depositinsheadsettingList As List(Of Pelravia.Bank.Model.d_DepositInsHeadSetting)) As DataTable

        If d_depositinsheadsettingList.Count = 0 Then
            Return Nothing
        End If

        Dim props As Reflection.PropertyInfo() = (d_depositinsheadsettingList(0)).GetType().GetProperties()
        Dim table As New DataTable()
        For Each prop As Reflection.PropertyInfo In props
            ' A DataColumn cannot hold a Nullable type, so the underlying type is taken from the
            ' type's name. For Integer? the name is "System.Nullable`1[System.Int32]"; the part
            ' from the bracket onward, with its brackets removed, is "System.Int32". Type.GetType
            ' then resolves that name case-insensitively and without throwing.
            If prop.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
        Next

        Dim row As DataRow
        For Each d_depositinsheadsettingObject As Pelravia.Bank.Model.d_DepositInsHeadSetting In d_depositinsheadsettingList
            row = table.NewRow()
            For Each prop As Reflection.PropertyInfo In props
                ' An empty Nullable property comes back from GetValue as Nothing, and this test
                ' turns it into DBNull for the row.
                If prop.GetValue(d_depositinsheadsettingObject, Nothing) Is Nothing Then
                    row(prop.Name) = DBNull.Value
                Else
                    row(prop.Name) = prop.GetValue(d_depositinsheadsettingObject, Nothing)
                End If
            Next
            table.Rows.Add(row)
        Next

        row = Nothing
        props = Nothing

        Return table

    End Function

#End Region

End Class
End Namespace
