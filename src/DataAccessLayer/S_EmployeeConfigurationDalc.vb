' Maps rows of the s_EmployeeConfiguration table to s_EmployeeConfiguration objects and back.
' Shared methods build SQL text, bind values as parameters and run the command on a Database
' created by the Enterprise Library DatabaseFactory. Each group of overloads fills in defaults and
' forwards to one full method. An empty connection string name means
' ConfigManager.ConnectionStringName, and a Nothing transaction means the command runs alone and
' its open connection is closed afterwards. Update and Delete target one row by
' EmployeeConfigurationID unless a raw SQL criteria string is given; Retrieve reads rows through
' BuildList, while ToListOfObjects and ToDataTable convert lists and DataTables by matching
' property names to column names.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports AdDataAccessComponent
#End Region

Namespace DataAccessLayer
''' <summary>
''' Holds no fields; every method is Shared and creates its own Database per call, so callers need
''' no instance and no call order is required.
''' </summary>
Public Class s_EmployeeConfigurationDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Each Insert overload forwards to the four-argument Insert. Overloads without a ByRef id pass
    ''' a literal 0, so the new identity is still read back but not returned to the caller; use an
    ''' overload taking EmployeeConfigurationID to receive it.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration)
        Insert(s_employeeconfiguration, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal connectionStringName As String)
        Insert(s_employeeconfiguration, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The ByRef id is passed straight through, so after the call the caller's variable holds the
    ''' identity of the inserted row.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByRef EmployeeConfigurationID As Integer)
        Insert(s_employeeconfiguration, Nothing, String.Empty, EmployeeConfigurationID)
    End Sub

    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal connectionStringName As String, ByRef EmployeeConfigurationID As Integer)
        Insert(s_employeeconfiguration, Nothing, connectionStringName, EmployeeConfigurationID)
    End Sub

    ''' <summary>
    ''' With a transaction the command joins it, and the connection is left open for the caller to
    ''' commit or roll back.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction, ByRef EmployeeConfigurationID As Integer)
        Insert(s_employeeconfiguration, transaction, String.Empty, EmployeeConfigurationID)
    End Sub

    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(s_employeeconfiguration, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction)
        Insert(s_employeeconfiguration, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts the nine data columns, leaving EmployeeConfigurationID for the database to generate,
    ''' and reads the generated key back in the same round trip. The object's properties are
    ''' Nullable values, and each becomes either its value or DBNull as a parameter.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmployeeConfigurationID As Integer)
        Dim dbcmd As DbCommand
        Dim db As Database

        ' A Nothing or empty name falls back to the configured default from ConfigManager; any
        ' other name must match a configured connection string, since CreateDatabase looks it up
        ' by that name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As StringBuilder = New StringBuilder

        sqlCommand.Append("insert into s_EmployeeConfiguration(")
        sqlCommand.Append("[EmployeeID], [EntryDate], [AllowanceDeductionID], [Amount], [WithEffectFrom], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, and the same call is repeated
        ' when the parameters are added, so each placeholder in the text and its parameter name
        ' always match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("EmployeeID"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EntryDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionID"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Amount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("WithEffectFrom"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending select scope_identity() to the same batch makes ExecuteScalar return the
        ' identity generated by this insert in this scope, so inserts made elsewhere, such as by
        ' triggers or other sessions, do not change the returned key.
        sqlCommand.Append(" select scope_identity()")
        dbcmd = db.GetSqlStringCommand(sqlCommand.ToString())

        Dim paramValue As Object

        ' Nothing and DateTime.MinValue, which a datetime column cannot hold, become NULL.
        ' Int32.MinValue is written as a real value here.
        If s_employeeconfiguration.EmployeeID IsNot Nothing Then
            paramValue = s_employeeconfiguration.EmployeeID
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("EmployeeID"), DbType.Int32, paramValue)

        If s_employeeconfiguration.EntryDate IsNot Nothing AndAlso s_employeeconfiguration.EntryDate.Value <> DateTime.MinValue Then
            paramValue = s_employeeconfiguration.EntryDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("EntryDate"), DbType.DateTime, paramValue)

        If s_employeeconfiguration.AllowanceDeductionID IsNot Nothing Then
            paramValue = s_employeeconfiguration.AllowanceDeductionID
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, paramValue)

        ' Amount gets no sentinel check here: Decimal.MinValue, like Int32.MinValue, is stored as
        ' a number, whereas Update turns both into NULL.
        If s_employeeconfiguration.Amount IsNot Nothing Then
            paramValue = s_employeeconfiguration.Amount
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("Amount"), DbType.Decimal, paramValue)

        If s_employeeconfiguration.WithEffectFrom IsNot Nothing AndAlso s_employeeconfiguration.WithEffectFrom.Value <> DateTime.MinValue Then
            paramValue = s_employeeconfiguration.WithEffectFrom
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, paramValue)

        If s_employeeconfiguration.CreatedBy IsNot Nothing Then
            paramValue = s_employeeconfiguration.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If s_employeeconfiguration.CreatedOn IsNot Nothing AndAlso s_employeeconfiguration.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = s_employeeconfiguration.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If s_employeeconfiguration.LastModifyBy IsNot Nothing Then
            paramValue = s_employeeconfiguration.LastModifyBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, paramValue)

        If s_employeeconfiguration.LastModifiedOn IsNot Nothing AndAlso s_employeeconfiguration.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = s_employeeconfiguration.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)

        Try

            If transaction Is Nothing Then
                ' scope_identity() yields a numeric value, so CInt converts it to Integer before
                ' it is stored in the ByRef id; a returned 57 becomes 57.
                EmployeeConfigurationID = CInt(db.ExecuteScalar(dbcmd))
            Else
                EmployeeConfigurationID = CInt(db.ExecuteScalar(dbcmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it without a transaction; a
            ' caller's transaction still needs its connection for further commands and the commit,
            ' so closing it here would break that work.
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Update overloads forward to the four-argument Update. Those without criteria pass Nothing,
    ''' which makes the statement match the row whose EmployeeConfigurationID equals the object's.
    ''' </summary>
    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration) As Integer
        Return Update(s_employeeconfiguration, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction) As Integer
        Return Update(s_employeeconfiguration, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(s_employeeconfiguration, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal criteria As String) As Integer
        Return Update(s_employeeconfiguration, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(s_employeeconfiguration, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(s_employeeconfiguration, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial update: only properties that are not Nothing appear in the SET clause, so a
    ''' caller can change one column by leaving the others Nothing. Returns the number of rows
    ''' affected as reported by ExecuteNonQuery.
    ''' </summary>
    Public Shared Function Update(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder

        ' If every field is Nothing there is nothing to set, so no statement is sent and 0 is
        ' returned.
        If s_employeeconfiguration.EmployeeID IsNot Nothing Then
            ' A comma goes before every clause except the first, decided by whether anything has
            ' been written yet. With only EmployeeID and Amount set, the text becomes EmployeeID =
            ' @EmployeeID, Amount = @Amount on SQL Server.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EmployeeID = {0}", db.BuildParameterName("EmployeeID"))
        End If

        If s_employeeconfiguration.EntryDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EntryDate = {0}", db.BuildParameterName("EntryDate"))
        End If

        If s_employeeconfiguration.AllowanceDeductionID IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AllowanceDeductionID = {0}", db.BuildParameterName("AllowanceDeductionID"))
        End If

        If s_employeeconfiguration.Amount IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
        End If

        If s_employeeconfiguration.WithEffectFrom IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("WithEffectFrom = {0}", db.BuildParameterName("WithEffectFrom"))
        End If

        If s_employeeconfiguration.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If s_employeeconfiguration.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If s_employeeconfiguration.LastModifyBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If

        If s_employeeconfiguration.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' This check must run before the update prefix is inserted below, because after that the
        ' builder is never empty.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria the row is chosen by the object's EmployeeConfigurationID parameter.
        ' With criteria the text is appended verbatim as SQL and no key parameter is added, so
        ' every row it matches receives the same values.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  EmployeeConfigurationID = {0}", db.BuildParameterName("EmployeeConfigurationID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The statement prefix is added last because the comma test above treats an empty builder
        ' as meaning no clause has been written yet; prepending it earlier would put a comma right
        ' after set.
        sqlCommand.Insert(0, "update s_EmployeeConfiguration set ")
        dbcmd = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added only for the properties that produced a SET clause, so every
        ' placeholder gets exactly one parameter. Unlike Insert, a MinValue sentinel for Int32,
        ' Decimal or DateTime is written as NULL; this is the only way to clear a column here,
        ' since Nothing means leave it unchanged.
        If s_employeeconfiguration.EmployeeID IsNot Nothing Then
            If s_employeeconfiguration.EmployeeID.Value = Int32.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("EmployeeID"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("EmployeeID"), DbType.Int32, s_employeeconfiguration.EmployeeID)
            End If
        End If

        If s_employeeconfiguration.EntryDate IsNot Nothing Then
            If s_employeeconfiguration.EntryDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("EntryDate"), DbType.DateTime, s_employeeconfiguration.EntryDate)
            End If
        End If

        If s_employeeconfiguration.AllowanceDeductionID IsNot Nothing Then
            If s_employeeconfiguration.AllowanceDeductionID.Value = Int32.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_employeeconfiguration.AllowanceDeductionID)
            End If
        End If

        If s_employeeconfiguration.Amount IsNot Nothing Then
            If s_employeeconfiguration.Amount.Value = Decimal.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("Amount"), DbType.Decimal, s_employeeconfiguration.Amount)
            End If
        End If

        If s_employeeconfiguration.WithEffectFrom IsNot Nothing Then
            If s_employeeconfiguration.WithEffectFrom.Value = DateTime.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, s_employeeconfiguration.WithEffectFrom)
            End If
        End If

        If s_employeeconfiguration.CreatedBy IsNot Nothing Then
            If s_employeeconfiguration.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("CreatedBy"), DbType.Int32, s_employeeconfiguration.CreatedBy)
            End If
        End If

        If s_employeeconfiguration.CreatedOn IsNot Nothing Then
            If s_employeeconfiguration.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_employeeconfiguration.CreatedOn)
            End If
        End If

        If s_employeeconfiguration.LastModifyBy IsNot Nothing Then
            If s_employeeconfiguration.LastModifyBy.Value = Int32.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_employeeconfiguration.LastModifyBy)
            End If
        End If

        If s_employeeconfiguration.LastModifiedOn IsNot Nothing Then
            If s_employeeconfiguration.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbcmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_employeeconfiguration.LastModifiedOn)
            End If
        End If


        ' The key parameter is bound only when the key placeholder was written above; with custom
        ' criteria there is no placeholder to fill.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbcmd, db.BuildParameterName("EmployeeConfigurationID"), DbType.Int32, s_employeeconfiguration.EmployeeConfigurationID)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the affected row count: 0 when no row has the key, and possibly more
                ' than 1 with broad criteria.
                Return db.ExecuteNonQuery(dbcmd)
            Else
                Return db.ExecuteNonQuery(dbcmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Delete overloads taking an object remove the row with its EmployeeConfigurationID. Those
    ''' taking criteria pass Nothing for the object and delete every row the SQL text matches.
    ''' </summary>
    Public Shared Function Delete(ByVal s_employeeconfiguration As s_EmployeeConfiguration) As Integer
        Return Delete(s_employeeconfiguration, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction) As Integer
        Return Delete(s_employeeconfiguration, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(s_employeeconfiguration, Nothing, transaction, connectionStringName)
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
    ''' When criteria is empty the object must not be Nothing, because its EmployeeConfigurationID
    ''' supplies the key parameter further down.
    ''' </summary>
    Public Shared Function Delete(ByVal s_employeeconfiguration As s_EmployeeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbcmd As DbCommand
        Dim sqlCommand As StringBuilder = New StringBuilder

        sqlCommand.AppendFormat("delete from s_EmployeeConfiguration")

        ' Criteria is SQL text placed after where without change; for example, EmployeeID = 5
        ' deletes every row whose EmployeeID is 5.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where EmployeeConfigurationID =  {0}", db.BuildParameterName("EmployeeConfigurationID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbcmd = db.GetSqlStringCommand(sqlCommand.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbcmd, db.BuildParameterName("EmployeeConfigurationID"), DbType.Int32, s_employeeconfiguration.EmployeeConfigurationID)
        End If

        Try
            If transaction Is Nothing Then
                ' Returns the number of rows removed; the Finally block applies the same
                ' connection rule as Insert and Update.
                Return db.ExecuteNonQuery(dbcmd)
            Else
                Return db.ExecuteNonQuery(dbcmd, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbcmd.Connection IsNot Nothing AndAlso dbcmd.Connection.State = ConnectionState.Open Then
                dbcmd.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Selects every column so that BuildList finds each name it reads. When criteria is given it
    ''' is appended after where as raw SQL text, and an empty criteria returns the whole table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_EmployeeConfiguration)
        Dim sql As String = "select * from s_EmployeeConfiguration"

        If Not String.IsNullOrEmpty(criteria) Then
            sql = String.Concat(sql, " where ", criteria)
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim reader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to the end before the Finally block closes it, so the
            ' returned list stays usable after the reader is gone.
            reader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If Not reader Is Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Empty criteria and an empty connection name select every row through the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of s_EmployeeConfiguration)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_EmployeeConfiguration)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the integer key into the criteria, so 42 yields select * from
    ''' s_EmployeeConfiguration where EmployeeConfigurationID = 42.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal employeeconfigurationid As Integer, ByVal connectionStringName As String) As s_EmployeeConfiguration
        Dim lists As List(Of s_EmployeeConfiguration) = Retrieve(String.Format("EmployeeConfigurationID = {0}", employeeconfigurationid), connectionStringName)

        ' Returns Nothing when no row matches, otherwise the first row of the list.
        If lists.Count = 0 Then
            Return Nothing
        Else
            Return lists(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal employeeconfigurationid As Integer) As s_EmployeeConfiguration
        Return RetrieveByKey(employeeconfigurationid, String.Empty)
    End Function

    ''' <summary>
    ''' Creates one object per row and reads columns by name, so each named column must be present
    ''' in the reader. A DBNull column is skipped, so that property keeps the value a new
    ''' s_EmployeeConfiguration starts with.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_EmployeeConfiguration)
        Dim s_employeeconfigurationList As List(Of s_EmployeeConfiguration) = New List(Of s_EmployeeConfiguration)

        While dataReader.Read()
            Dim s_employeeconfiguration As s_EmployeeConfiguration = New s_EmployeeConfiguration

            If Not IsDBNull(dataReader("EmployeeConfigurationID")) Then
                s_employeeconfiguration.EmployeeConfigurationID = CType(dataReader("EmployeeConfigurationID"), Integer)
            End If

            If Not IsDBNull(dataReader("EmployeeID")) Then
                s_employeeconfiguration.EmployeeID = CType(dataReader("EmployeeID"), Integer)
            End If

            If Not IsDBNull(dataReader("EntryDate")) Then
                s_employeeconfiguration.EntryDate = CType(dataReader("EntryDate"), DateTime)
            End If

            If Not IsDBNull(dataReader("AllowanceDeductionID")) Then
                s_employeeconfiguration.AllowanceDeductionID = CType(dataReader("AllowanceDeductionID"), Integer)
            End If

            If Not IsDBNull(dataReader("Amount")) Then
                s_employeeconfiguration.Amount = CType(dataReader("Amount"), Decimal)
            End If

            If Not IsDBNull(dataReader("WithEffectFrom")) Then
                s_employeeconfiguration.WithEffectFrom = CType(dataReader("WithEffectFrom"), DateTime)
            End If

            If Not IsDBNull(dataReader("CreatedBy")) Then
                s_employeeconfiguration.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If

            If Not IsDBNull(dataReader("CreatedOn")) Then
                s_employeeconfiguration.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If

            If Not IsDBNull(dataReader("LastModifyBy")) Then
                s_employeeconfiguration.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            End If

            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                s_employeeconfiguration.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If

            s_employeeconfigurationList.Add(s_employeeconfiguration)
        End While

        Return s_employeeconfigurationList
    End Function

#End Region

#Region "Type Convertion"

    ''' <summary>
    ''' Converts a DataTable to objects by reflection: every public property of
    ''' s_EmployeeConfiguration is filled from the column with the same name. An empty table returns
    ''' Nothing rather than an empty list, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_EmployeeConfiguration)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim dataRow As DataRow
        Dim s_employeeconfiguration As s_EmployeeConfiguration
        Dim s_employeeconfigurationList As List(Of s_EmployeeConfiguration)
        Dim properties As PropertyInfo()

        s_employeeconfigurationList = New List(Of s_EmployeeConfiguration)
        s_employeeconfiguration = New s_EmployeeConfiguration
        ' The property array is read once from a throwaway instance and reused for every row,
        ' since all rows map to the same type.
        properties = s_employeeconfiguration.GetType().GetProperties()

        For cnt As Integer = 0 To dt.Rows.Count - 1 Step 1
            dataRow = dt.Rows(cnt)
            s_employeeconfiguration = New s_EmployeeConfiguration()

            For Each pi As PropertyInfo In properties
                ' The table needs a column for every property, because indexing a DataRow by a
                ' missing column name throws. SetValue also throws if a column's value cannot be
                ' assigned to the property's type; a table built by ToDataTable has the matching
                ' shape.
                If dataRow(pi.Name) Is DBNull.Value Then
                    pi.SetValue(s_employeeconfiguration, Nothing, Nothing)
                Else
                    pi.SetValue(s_employeeconfiguration, dataRow(pi.Name), Nothing)
                End If
            Next

            s_employeeconfigurationList.Add(s_employeeconfiguration)
        Next

        s_employeeconfiguration = Nothing
        properties = Nothing
        Return s_employeeconfigurationList
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of the first item's runtime type,
    ''' then adds one row per list item. An empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal s_employeeconfigurationList As List(Of s_EmployeeConfiguration)) As DataTable
        If s_employeeconfigurationList.Count = 0 Then
            Return Nothing
        End If

        Dim properties As PropertyInfo() = s_employeeconfigurationList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim cnt As Integer = 0

        While cnt < properties.Length
            Dim prop As PropertyInfo = properties(cnt)
            If prop.PropertyType.IsGenericType Then
                ' DataColumn does not accept Nullable types, so the inner type name is parsed from
                ' the generic type's name. For Nullable(Of Integer), ToString gives
                ' System.Nullable`1[System.Int32]; the part from [ onward is [System.Int32],
                ' removing the brackets leaves System.Int32, and Type.GetType resolves that
                ' without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            cnt = cnt + 1
        End While

        Dim dataRow As DataRow
        Dim s_employeeconfiguration As s_EmployeeConfiguration

        cnt = 0
        While cnt < s_employeeconfigurationList.Count
            s_employeeconfiguration = s_employeeconfigurationList(cnt)
            dataRow = dt.NewRow()

            For Each prop As PropertyInfo In properties
                ' Nothing values, including Nullable properties without a value, become DBNull so
                ' the column accepts them; all other values are stored as the property returns
                ' them.
                If prop.GetValue(s_employeeconfiguration, Nothing) Is Nothing Then
                    dataRow(prop.Name) = DBNull.Value
                Else
                    dataRow(prop.Name) = prop.GetValue(s_employeeconfiguration, Nothing)
                End If
            Next

            dt.Rows.Add(dataRow)
            cnt = cnt + 1
        End While

        dataRow = Nothing
        properties = Nothing
        Return dt
    End Function

#End Region

End Class
End Namespace
