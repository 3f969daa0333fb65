#Region "Namespace"
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Pelravia.Bank.Model
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
Public Class g_YearEndLogDalc
#Region "Public Member Methods"
    ''' <summary>
    ''' Each of these Insert overloads forwards to the four-argument Insert below. A missing
    ''' transaction is passed as Nothing, a missing connection string name as an empty string, which
    ''' selects ConfigManager.ConnectionStringName. Overloads without a YearEndLogId argument pass
    ''' the literal 0, so the generated key is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog)
        Insert(g_yearendlog, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal connectionStringName As String)
        Insert(g_yearendlog, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The key generated by the insert is written back into YearEndLogId, because the parameter is
    ''' ByRef all the way down to the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByRef YearEndLogId As Integer)
        Insert(g_yearendlog, Nothing, String.Empty, YearEndLogId)
    End Sub

    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal connectionStringName As String, ByRef YearEndLogId As Integer)
        Insert(g_yearendlog, Nothing, connectionStringName, YearEndLogId)
    End Sub

    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction, ByRef YearEndLogId As Integer)
        Insert(g_yearendlog, transaction, String.Empty, YearEndLogId)
    End Sub

    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Insert(g_yearendlog, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction)
        Insert(g_yearendlog, transaction, String.Empty, 0)
    End Sub


    ''' <summary>
    ''' Runs a single insert of every column except YearEndLogId, then reads back the identity that
    ''' insert produced. When a transaction is given, the command runs on it and the connection is
    ''' left open for the caller. Otherwise Enterprise Library opens a connection from the named or
    ''' default connection string.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef YearEndLogId As Integer)
        Dim database As Database
        ' An empty or Nothing name falls back to the configured default connection string name.
        ' The same rule is repeated in Update, Delete and Retrieve.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim objValue As Object
        Dim sqlCommand As New StringBuilder()

        ' All six columns are always listed, and each value is sent as a named parameter built by
        ' BuildParameterName, so the SQL text does not vary with the object's contents.
        sqlCommand.Append("insert into g_YearEndLog(")
        sqlCommand.Append("[FinancialYearId], [IsCarriedFrdGL], [IsCarriedFrdCash], [IsCarriedFrwdExtCtrGL], [CreatedBy], [CreatedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", database.BuildParameterName("FinancialYearId"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("IsCarriedFrdGL"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("IsCarriedFrdCash"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("IsCarriedFrwdExtCtrGL"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
        sqlCommand.Append(")")
        ' Appending scope_identity to the same batch makes ExecuteScalar return the identity
        ' created by this insert in this scope, rather than one produced by triggers or other
        ' sessions.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
        ' A property that is Nothing is sent as DBNull, so the column is stored as NULL. The same
        ' pattern repeats for each column below.
        If Not g_yearendlog.FinancialYearId Is Nothing Then
            objValue = g_yearendlog.FinancialYearId
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("FinancialYearId"), DbType.Int32, objValue)
        If Not g_yearendlog.IsCarriedFrdGL Is Nothing Then
            objValue = g_yearendlog.IsCarriedFrdGL
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrdGL"), DbType.Boolean, objValue)
        If Not g_yearendlog.IsCarriedFrdCash Is Nothing Then
            objValue = g_yearendlog.IsCarriedFrdCash
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrdCash"), DbType.Boolean, objValue)
        If Not g_yearendlog.IsCarriedFrwdExtCtrGL Is Nothing Then
            objValue = g_yearendlog.IsCarriedFrwdExtCtrGL
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrwdExtCtrGL"), DbType.Boolean, objValue)
        If Not g_yearendlog.CreatedBy Is Nothing Then
            objValue = g_yearendlog.CreatedBy
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, objValue)
        ' Besides Nothing, a CreatedOn equal to DateTime.MinValue is also stored as NULL. AndAlso
        ' short-circuits, so Value is never read on an empty nullable.
        If Not g_yearendlog.CreatedOn Is Nothing AndAlso g_yearendlog.CreatedOn.Value <> DateTime.MinValue Then
            objValue = g_yearendlog.CreatedOn
        Else
            objValue = DBNull.Value
        End If
        database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)
        Try
            If transaction Is Nothing Then
                ' scope_identity yields a decimal, and CInt narrows it to the Integer key.
                YearEndLogId = CInt(database.ExecuteScalar(dbCommand))
            Else
                YearEndLogId = CInt(database.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, because a supplied
            ' transaction's connection belongs to the caller and must stay open for its later
            ' commands.
            If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Overloads without criteria update the single row whose YearEndLogId equals the object's
    ''' YearEndLogId. All overloads forward to the four-argument Update.
    ''' </summary>
    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog) As Integer
        Dim retVal As Integer = Update(g_yearendlog, Nothing, Nothing, String.Empty)
        Return (retVal)
    End Function

    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim retVal As Integer = Update(g_yearendlog, Nothing, transaction, String.Empty)
        Return (retVal)
    End Function

    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim retVal As Integer = Update(g_yearendlog, Nothing, transaction, connectionStringName)
        Return (retVal)
    End Function

    ''' <summary>
    ''' With criteria, that text becomes the WHERE clause verbatim, and the object's YearEndLogId is
    ''' ignored.
    ''' </summary>
    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal criteria As String) As Integer
        Dim retVal As Integer = Update(g_yearendlog, criteria, Nothing, String.Empty)
        Return (retVal)
    End Function


    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim retVal As Integer = Update(g_yearendlog, criteria, Nothing, connectionStringName)
        Return (retVal)
    End Function

    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim retVal As Integer = Update(g_yearendlog, criteria, transaction, String.Empty)
        Return (retVal)
    End Function


    ''' <summary>
    ''' Builds an UPDATE whose SET list holds only the properties that are not Nothing, so Nothing
    ''' means "leave the column unchanged". The method returns the number of rows affected. For
    ''' example, with only FinancialYearId = 5 set and no criteria, the text becomes "update
    ''' g_YearEndLog set FinancialYearId = &lt;param&gt;  where  YearEndLogId = &lt;param&gt;", with
    ''' parameters 5 and the object's key.
    ''' </summary>
    Public Shared Function Update(ByVal g_yearendlog As g_YearEndLog, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        If Not g_yearendlog.FinancialYearId Is Nothing Then
            ' The builder holds only SET assignments at this point, so a non-empty builder means
            ' an earlier assignment exists and a comma separator is needed.
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FinancialYearId = {0}", database.BuildParameterName("FinancialYearId"))
        End If
        If Not g_yearendlog.IsCarriedFrdGL Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsCarriedFrdGL = {0}", database.BuildParameterName("IsCarriedFrdGL"))
        End If
        If Not g_yearendlog.IsCarriedFrdCash Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsCarriedFrdCash = {0}", database.BuildParameterName("IsCarriedFrdCash"))
        End If
        If Not g_yearendlog.IsCarriedFrwdExtCtrGL Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsCarriedFrwdExtCtrGL = {0}", database.BuildParameterName("IsCarriedFrwdExtCtrGL"))
        End If
        If Not g_yearendlog.CreatedBy Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
        End If
        If Not g_yearendlog.CreatedOn Is Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
        End If

        ' When every property is Nothing there is nothing to assign, so 0 is returned without
        ' touching the database.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  YearEndLogId = {0}", database.BuildParameterName("YearEndLogId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at the front only now, because the comma checks
        ' and the length test above rely on the builder holding nothing but assignments.
        sqlCommand.Insert(0, "update g_YearEndLog set ")

        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
        ' Parameters are added under exactly the same conditions as the SET clauses, so every
        ' placeholder has a matching parameter. An Int32.MinValue FinancialYearId is treated as a
        ' request to set the column to NULL.
        If Not g_yearendlog.FinancialYearId Is Nothing Then
            If g_yearendlog.FinancialYearId = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("FinancialYearId"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("FinancialYearId"), DbType.Int32, g_yearendlog.FinancialYearId)
            End If
        End If
        ' The Boolean flags have no NULL sentinel. A non-Nothing flag always writes its True or
        ' False value.
        If Not g_yearendlog.IsCarriedFrdGL Is Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrdGL"), DbType.Boolean, g_yearendlog.IsCarriedFrdGL)
        End If
        If Not g_yearendlog.IsCarriedFrdCash Is Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrdCash"), DbType.Boolean, g_yearendlog.IsCarriedFrdCash)
        End If
        If Not g_yearendlog.IsCarriedFrwdExtCtrGL Is Nothing Then
            database.AddInParameter(dbCommand, database.BuildParameterName("IsCarriedFrwdExtCtrGL"), DbType.Boolean, g_yearendlog.IsCarriedFrwdExtCtrGL)
        End If
        If Not g_yearendlog.CreatedBy Is Nothing Then
            ' Int32.MinValue in CreatedBy likewise writes NULL, and DateTime.MinValue does the
            ' same for CreatedOn below.
            If g_yearendlog.CreatedBy = Int32.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, g_yearendlog.CreatedBy)
            End If
        End If
        If Not g_yearendlog.CreatedOn Is Nothing Then
            If g_yearendlog.CreatedOn = DateTime.MinValue Then
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, g_yearendlog.CreatedOn)
            End If
        End If
        ' The key parameter is added only when the default key-based WHERE clause was used. Custom
        ' criteria carry no parameters of their own.
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("YearEndLogId"), DbType.Int32, g_yearendlog.YearEndLogId)
        End If
        Dim retValue As Integer
        Try
            If transaction Is Nothing Then
                retValue = database.ExecuteNonQuery(dbCommand)
            Else
                retValue = database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when the caller did not supply a
            ' transaction.
            If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return (retValue)
    End Function

    ''' <summary>
    ''' These overloads delete the row whose YearEndLogId equals the object's key.
    ''' </summary>
    Public Shared Function Delete(ByVal g_yearendlog As g_YearEndLog) As Integer
        Dim retVal As Integer = Delete(g_yearendlog, Nothing, Nothing, String.Empty)
        Return (retVal)
    End Function

    Public Shared Function Delete(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim retVal As Integer = Delete(g_yearendlog, Nothing, transaction, String.Empty)
        Return (retVal)
    End Function

    Public Shared Function Delete(ByVal g_yearendlog As g_YearEndLog, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim retVal As Integer = Delete(g_yearendlog, Nothing, transaction, connectionStringName)
        Return (retVal)
    End Function


    ''' <summary>
    ''' Criteria-only overloads pass Nothing for the object. The full Delete reads the object only
    ''' when criteria is empty, so these calls rely on criteria being non-empty.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Dim retVal As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return (retVal)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim retVal As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return (retVal)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Dim retVal As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return (retVal)
    End Function

    ''' <summary>
    ''' Deletes either the single row matching the object's YearEndLogId or every row matching the
    ''' criteria text. It returns the number of rows removed, with the same transaction and
    ''' connection handling as Update.
    ''' </summary>
    Public Shared Function Delete(ByVal g_yearendlog As g_YearEndLog, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from g_YearEndLog")

        ' The key placeholder and its parameter are added under the same empty-criteria test,
        ' keeping the SQL text and the parameter list in step.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where YearEndLogId =  {0}", database.BuildParameterName("YearEndLogId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = database.GetSqlStringCommand(sqlCommand.ToString)
        If String.IsNullOrEmpty(criteria) Then
            database.AddInParameter(dbCommand, database.BuildParameterName("YearEndLogId"), DbType.Int32, g_yearendlog.YearEndLogId)
        End If
        Dim retValue As Integer
        Try
            If transaction Is Nothing Then
                retValue = database.ExecuteNonQuery(dbCommand)
            Else
                retValue = database.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return (retValue)
    End Function

    ''' <summary>
    ''' Runs "select * from g_YearEndLog", adding the criteria as a raw WHERE clause when it is
    ''' given. The result is returned as a list that is empty when no row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_YearEndLog)
        Dim SqlQueryGeneral As String = "select * from g_YearEndLog"
        If Not String.IsNullOrEmpty(criteria) Then
            SqlQueryGeneral += " where " + criteria
        End If
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As IDataReader = Nothing
        Try
            ' BuildList reads every row before returning, so closing the reader in Finally happens
            ' only after the list is complete. The reader is also closed if reading throws.
            dataReader = database.ExecuteReader(CommandType.Text, SqlQueryGeneral)
            Return (BuildList(dataReader))
        Catch ex As Exception
            Throw ex
        Finally
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No criteria means every row of the table is returned.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of g_YearEndLog)
        Dim retValue As List(Of g_YearEndLog) = Retrieve(String.Empty, String.Empty)
        Return (retValue)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_YearEndLog)
        Dim retValue As List(Of g_YearEndLog) = Retrieve(criteria, String.Empty)
        Return (retValue)
    End Function

    Public Shared Function RetrieveByKey(ByVal yearendlogid As Integer, ByVal connectionStringName As String) As g_YearEndLog
        ' The key is formatted into a criteria string, and the first row of the result is
        ' returned. Nothing is returned when no row has that key.
        Dim g_yearendlogList As List(Of g_YearEndLog) = Retrieve(String.Format("YearEndLogId = {0}", yearendlogid), connectionStringName)
        If g_yearendlogList.Count = 0 Then
            Return Nothing
        End If
        Return g_yearendlogList.Item(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal yearendlogid As Integer) As g_YearEndLog
        Dim retValue As g_YearEndLog = RetrieveByKey(yearendlogid, String.Empty)
        Return (retValue)
    End Function
#End Region

#Region "Private Member Methods"
    ''' <summary>
    ''' Converts each reader row into a g_YearEndLog by column name, so the query must return all
    ''' seven columns. A DBNull column is skipped, leaving the property at its default.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of g_YearEndLog)
        Dim g_yearendlogList As New List(Of g_YearEndLog)
        Dim g_yearendlog As g_YearEndLog
        While dataReader.Read()
            g_yearendlog = New g_YearEndLog()
            If (Not IsDBNull(dataReader("YearEndLogId"))) Then
                g_yearendlog.YearEndLogId = CInt((dataReader("YearEndLogId")))
            End If
            If (Not IsDBNull(dataReader("FinancialYearId"))) Then
                g_yearendlog.FinancialYearId = CInt((dataReader("FinancialYearId")))
            End If
            If (Not IsDBNull(dataReader("IsCarriedFrdGL"))) Then
                g_yearendlog.IsCarriedFrdGL = CBool((dataReader("IsCarriedFrdGL")))
            End If
            If (Not IsDBNull(dataReader("IsCarriedFrdCash"))) Then
                g_yearendlog.IsCarriedFrdCash = CBool((dataReader("IsCarriedFrdCash")))
            End If
            If (Not IsDBNull(dataReader("IsCarriedFrwdExtCtrGL"))) Then
                g_yearendlog.IsCarriedFrwdExtCtrGL = CBool((dataReader("IsCarriedFrwdExtCtrGL")))
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                g_yearendlog.CreatedBy = CInt((dataReader("CreatedBy")))
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                g_yearendlog.CreatedOn = CDate((dataReader("CreatedOn")))
            End If
            g_yearendlogList.Add(g_yearendlog)
        End While
        Return g_yearendlogList
    End Function

    ''' <summary>
    ''' Maps each DataRow to a g_YearEndLog by copying the column whose name equals each public
    ''' property's name. Every property therefore needs a same-named column in dt. A table with no
    ''' rows yields Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_YearEndLog)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim g_yearendlogList As List(Of g_YearEndLog) = New List(Of g_YearEndLog)()
        Dim g_yearendlog As g_YearEndLog = New g_YearEndLog()
        Dim properties As System.Reflection.PropertyInfo()
        ' The property list is read once from a prototype instance and reused for every row.
        properties = g_yearendlog.GetType().GetProperties()
        For Each row As DataRow In dt.Rows
            g_yearendlog = New g_YearEndLog()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' DBNull becomes Nothing. Any other value is assigned as-is with no conversion, so
                ' the column type must already fit the property type.
                If row.Item([property].Name) Is DBNull.Value Then
                    [property].SetValue(g_yearendlog, Nothing, Nothing)
                Else
                    [property].SetValue(g_yearendlog, row.Item([property].Name), Nothing)
                End If
            Next
            g_yearendlogList.Add(g_yearendlog)
        Next
        g_yearendlog = Nothing
        properties = Nothing
        Return g_yearendlogList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per list element. An
    ''' empty list yields Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_yearendlogList As List(Of g_YearEndLog)) As DataTable
        If g_yearendlogList.Count = 0 Then
            Return Nothing
        End If
        ' Columns come from the runtime type of the first element, so all elements are expected to
        ' share that type.
        Dim properties As System.Reflection.PropertyInfo() = CType(g_yearendlogList(0), Object).GetType().GetProperties()
        Dim dt As DataTable = New DataTable()
        Dim row As DataRow
        For Each [property] As System.Reflection.PropertyInfo In properties
            If [property].PropertyType.IsGenericType Then
                ' A DataColumn cannot have a Nullable type, so the type argument is taken from the
                ' type's name. For example, "System.Nullable`1[System.Int32]" is cut from the "["
                ' to give "[System.Int32]", and removing the brackets leaves "System.Int32".
                ' Type.GetType then resolves that name case-insensitively, without throwing on
                ' failure.
                dt.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        For Each g_yearendlog As g_YearEndLog In g_yearendlogList
            row = dt.NewRow()
            For Each [property] As System.Reflection.PropertyInfo In properties
                ' A property value of Nothing is stored as DBNull, the value a DataRow uses for a
                ' missing value.
                If [property].GetValue(g_yearendlog, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value
                Else
                    row([property].Name) = [property].GetValue(g_yearendlog, Nothing)
                End If
            Next
            dt.Rows.Add(row)
        Next
        row = Nothing
        properties = Nothing
        Return dt
    End Function
#End Region
End Class
End Namespace
