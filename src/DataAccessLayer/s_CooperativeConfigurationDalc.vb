Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Collections.Generic
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the s_CooperativeConfiguration table for s_CooperativeConfiguration
''' objects through Enterprise Library's Database, building parameterised SQL text at run time.
''' Insert, Update and Delete each have thin overloads that fill in defaults and forward to one base
''' method. Each base method picks the database from the given connection string name, or from
''' ConfigManager.ConnectionStringName when that name is empty, and then runs either on its own
''' connection or inside a caller's DbTransaction. Retrieve and RetrieveByKey add caller-supplied
''' criteria text to a select and map each reader row to an object through BuildList.
''' ToListOfObjects and ToDataTable use reflection to convert between DataTables and lists, matching
''' columns to property names.
''' </summary>
Public Class s_CooperativeConfigurationDalc

#Region "Insert Method"

    #Region "Insert Overloads Method"

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration)

        ' Passing the literal Nothing for the ByRef key makes VB give the base method a temporary
        ' Integer, so the new identity is read back but then discarded; use a ByRef overload to
        ' get it. An empty connection name selects the default database.
        Insert(s_cooperativeconfiguration, Nothing, String.Empty, Nothing)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal connectionStringName As String)

        ' Same as the one-argument form but uses the named connection string; the generated key
        ' again goes to a discarded temporary.
        Insert(s_cooperativeconfiguration, Nothing, connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByRef CoopertiveconfigurationID As Integer)

        ' The caller's variable receives the identity value read back by the base method, e.g. 57
        ' if the database assigned 57 to the new row.
        Insert(s_cooperativeconfiguration, Nothing, String.Empty, CoopertiveconfigurationID)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal connectionStringName As String, ByRef CoopertiveconfigurationID As Integer)

        Insert(s_cooperativeconfiguration, Nothing, connectionStringName, CoopertiveconfigurationID)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction, ByRef CoopertiveconfigurationID As Integer)

        ' Runs inside the caller's transaction, so the row and its returned key last only if the
        ' caller commits; the base method leaves that transaction's connection open.
        Insert(s_cooperativeconfiguration, transaction, String.Empty, CoopertiveconfigurationID)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        ' No key comes back from this overload, though the base method still runs the identity
        ' query.
        Insert(s_cooperativeconfiguration, transaction, connectionStringName, Nothing)

    End Sub

    ''' <summary>
    ''' This method is to Insert Values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction)

        Insert(s_cooperativeconfiguration, transaction, String.Empty, Nothing)

    End Sub
    #End Region

    ''' <summary>
    ''' This method is the base method to insert values
    ''' </summary>
    Public Shared Sub Insert(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CoopertiveconfigurationID As Integer)

        ' An empty or Nothing name falls back to ConfigManager.ConnectionStringName; any other
        ' name must be a configured connection string, because CreateDatabase looks it up in
        ' configuration.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' All columns except CoopertiveconfigurationID are listed, so the database fills that
        ' column; the value list below must keep the same nine names in the same order.
        sqlCommand.Append("insert into s_CooperativeConfiguration(")
        sqlCommand.Append("[CoopertiveId], [EmployeeId], [SavingAmount], [FromDate], [ToDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter marker, so the placeholders in the text
        ' match the names given to AddInParameter below.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("CoopertiveId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("SavingAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The identity query runs in the same batch as the insert, so ExecuteScalar returns the
        ' key this insert generated and not a row count. SCOPE_IDENTITY comes back as a decimal
        ' and CInt narrows it, e.g. 57D becomes 57; a value above Integer.MaxValue raises an
        ' OverflowException.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' One Object holder is reused for every column. Each AddInParameter call takes the value
        ' at the time of the call, so reassigning the holder later does not change earlier
        ' parameters.
        Dim param As Object
        ' For integer and decimal fields, only an empty Nullable is mapped to NULL; no sentinel
        ' value is checked here, so Integer.MinValue is stored as written.
        If (s_cooperativeconfiguration.CoopertiveId.HasValue) Then
            param = s_cooperativeconfiguration.CoopertiveId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveId"), DbType.Int32, param)
        If (s_cooperativeconfiguration.EmployeeId.HasValue) Then
            param = s_cooperativeconfiguration.EmployeeId
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, param)
        If (s_cooperativeconfiguration.SavingAmount.HasValue) Then
            param = s_cooperativeconfiguration.SavingAmount
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("SavingAmount"), DbType.Decimal, param)
        ' A date becomes NULL both when it is empty and when it equals DateTime.MinValue, so a
        ' default-initialised date never reaches the column.
        If (s_cooperativeconfiguration.FromDate.HasValue AndAlso s_cooperativeconfiguration.FromDate.Value <> DateTime.MinValue) Then
            param = s_cooperativeconfiguration.FromDate
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, param)
        If (s_cooperativeconfiguration.ToDate.HasValue AndAlso s_cooperativeconfiguration.ToDate.Value <> DateTime.MinValue) Then
            param = s_cooperativeconfiguration.ToDate
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, param)
        If (s_cooperativeconfiguration.CreatedBy.HasValue) Then
            param = s_cooperativeconfiguration.CreatedBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, param)
        If (s_cooperativeconfiguration.CreatedOn.HasValue AndAlso s_cooperativeconfiguration.CreatedOn.Value <> DateTime.MinValue) Then
            param = s_cooperativeconfiguration.CreatedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, param)
        If (s_cooperativeconfiguration.LastModifyBy.HasValue) Then
            param = s_cooperativeconfiguration.LastModifyBy
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, param)
        If (s_cooperativeconfiguration.LastModifiedOn.HasValue AndAlso s_cooperativeconfiguration.LastModifiedOn.Value <> DateTime.MinValue) Then
            param = s_cooperativeconfiguration.LastModifiedOn
        Else
            param = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, param)

        Try

            ' Without a transaction, the Database object manages its own connection; with one, the
            ' command runs on the transaction's connection and becomes part of it.
            If transaction Is Nothing Then
                CoopertiveconfigurationID = CInt(db.ExecuteScalar(dbCommand))
            Else
                CoopertiveconfigurationID = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' The connection is closed only when this method owns it. A transaction's connection
            ' belongs to the caller, and closing it here would end the caller's transaction. The
            ' Nothing and State checks cover a command that has already given its connection back.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()

            End If

        End Try

    End Sub

#End Region

#Region "Update Method"

  #Region "Update Overloaded Methods"

    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration) As Integer

        ' Passing Nothing as criteria and an empty connection name makes the base method update
        ' the one row whose CoopertiveconfigurationID matches the object's key, and return the
        ' affected row count.
        Update = Update(s_cooperativeconfiguration, Nothing, Nothing, String.Empty)

    End Function


    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction) As Integer

        ' The transaction goes in the third slot; criteria stays Nothing, so the update is by key.
        Update = Update(s_cooperativeconfiguration, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Update = Update(s_cooperativeconfiguration, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal criteria As String) As Integer

        ' Non-empty criteria replaces the key filter with raw SQL text, so every row it matches
        ' gets the same new values, and the object's key is ignored.
        Update = Update(s_cooperativeconfiguration, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Update = Update(s_cooperativeconfiguration, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Update = Update(s_cooperativeconfiguration, criteria, transaction, String.Empty)

    End Function

    #End Region

    ''' <summary>
    ''' This method is the base method to update value
    ''' </summary>
    Public Shared Function Update(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' Only fields whose Nullable has a value join the SET list, so an empty field leaves its
        ' column unchanged. To clear a column instead, the field must hold its type's MinValue
        ' sentinel, which is handled when parameters are added below.
        If (s_cooperativeconfiguration.CoopertiveId.HasValue) Then
            ' A comma is added only when an earlier assignment already exists; e.g. with just
            ' EmployeeId and ToDate set, the list reads EmployeeId = @EmployeeId, ToDate = @ToDate
            ' with the SQL Server marker.
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CoopertiveId = {0}", db.BuildParameterName("CoopertiveId"))
        End If
        If (s_cooperativeconfiguration.EmployeeId.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        End If
        If (s_cooperativeconfiguration.SavingAmount.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("SavingAmount = {0}", db.BuildParameterName("SavingAmount"))
        End If
        If (s_cooperativeconfiguration.FromDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If
        If (s_cooperativeconfiguration.ToDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If
        If (s_cooperativeconfiguration.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If (s_cooperativeconfiguration.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If (s_cooperativeconfiguration.LastModifyBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If
        If (s_cooperativeconfiguration.LastModifiedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no field set there is nothing to update, so 0 is returned without opening a
        ' connection. This is the same value as an update that matched no rows.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Empty criteria filters on the object's key. Otherwise the criteria text is appended
        ' unchanged, and no key parameter is added for it later.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  CoopertiveconfigurationID = {0}", db.BuildParameterName("CoopertiveconfigurationID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The update prefix is inserted last so that the emptiness checks above saw only the SET
        ' list; adding it first would give every field, including the first, a leading comma.
        sqlCommand.Insert(0, "update s_CooperativeConfiguration set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under exactly the same HasValue conditions as the SET list, so each
        ' placeholder has one matching parameter. Changing one block without the other leaves a
        ' placeholder with no value, or an extra parameter.
        If (s_cooperativeconfiguration.CoopertiveId.HasValue) Then
            ' Integer.MinValue acts as a sentinel that writes NULL. For example, CoopertiveId =
            ' Integer.MinValue sets the column to NULL, while an empty CoopertiveId leaves the
            ' column untouched.
            If (s_cooperativeconfiguration.CoopertiveId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveId"), DbType.Int32, s_cooperativeconfiguration.CoopertiveId)
            End If
        End If
        If (s_cooperativeconfiguration.EmployeeId.HasValue) Then
            If (s_cooperativeconfiguration.EmployeeId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, s_cooperativeconfiguration.EmployeeId)
            End If
        End If
        If (s_cooperativeconfiguration.SavingAmount.HasValue) Then
            ' Decimal.MinValue plays the same NULL role for the amount.
            If (s_cooperativeconfiguration.SavingAmount.Value = Decimal.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SavingAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("SavingAmount"), DbType.Decimal, s_cooperativeconfiguration.SavingAmount)
            End If
        End If
        If (s_cooperativeconfiguration.FromDate.HasValue) Then
            ' For dates, DateTime.MinValue is the NULL sentinel, which matches what Insert does
            ' with the same value.
            If (s_cooperativeconfiguration.FromDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, s_cooperativeconfiguration.FromDate)
            End If
        End If
        If (s_cooperativeconfiguration.ToDate.HasValue) Then
            If (s_cooperativeconfiguration.ToDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, s_cooperativeconfiguration.ToDate)
            End If
        End If
        If (s_cooperativeconfiguration.CreatedBy.HasValue) Then
            If (s_cooperativeconfiguration.CreatedBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_cooperativeconfiguration.CreatedBy)
            End If
        End If
        If (s_cooperativeconfiguration.CreatedOn.HasValue) Then
            If (s_cooperativeconfiguration.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_cooperativeconfiguration.CreatedOn)
            End If
        End If
        If (s_cooperativeconfiguration.LastModifyBy.HasValue) Then
            If (s_cooperativeconfiguration.LastModifyBy.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_cooperativeconfiguration.LastModifyBy)
            End If
        End If
        If (s_cooperativeconfiguration.LastModifiedOn.HasValue) Then
            If (s_cooperativeconfiguration.LastModifiedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_cooperativeconfiguration.LastModifiedOn)
            End If
        End If
        ' The key parameter exists only when the key filter was written into the SQL above; both
        ' places test criteria the same way so they stay in step.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveconfigurationID"), DbType.Int32, s_cooperativeconfiguration.CoopertiveconfigurationID)
        End If
     
        Try

            ' Returns the row count reported by the database, which is 0 when no row carries the
            ' key or the criteria match nothing.
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' As in Insert, only a connection this method opened is closed, and a caller's
            ' transaction stays open.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
                dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()

            End If

        End Try

    End Function

#End Region

#Region "Delete Methods"

  #Region "Delete Overloaded Methods"

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration) As Integer

        ' Deletes the one row that matches the object's key; the object must not be Nothing
        ' because its key is read.
        Delete = Delete(s_cooperativeconfiguration, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(s_cooperativeconfiguration, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Delete = Delete(s_cooperativeconfiguration, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        ' No object is passed here, so criteria must be non-empty. With empty criteria, the base
        ' method reads the key from Nothing and fails with a NullReferenceException.
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' This method is to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Delete = Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    #End Region

    ''' <summary>
    ''' This method is the base method to delete value
    ''' </summary>
    Public Shared Function Delete(ByVal s_cooperativeconfiguration As s_CooperativeConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder
        ' AppendFormat with no placeholders just appends the text, and the two literals join into
        ' one delete-from clause.
        sqlCommand.AppendFormat("delete " & _
                                "from s_CooperativeConfiguration")
        ' When criteria is empty, the row is deleted by a key parameter. Otherwise criteria is
        ' used verbatim as the WHERE clause and the object is never read, so it may be Nothing.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where CoopertiveconfigurationID =  {0}", db.BuildParameterName("CoopertiveconfigurationID"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Uses the same test as above, so the key parameter exists exactly when its placeholder
        ' does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CoopertiveconfigurationID"), DbType.Int32, s_cooperativeconfiguration.CoopertiveconfigurationID)
        End If

        Try

            If transaction Is Nothing Then
                ' Returns the affected row count; criteria that match many rows delete them all in
                ' one statement.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' Closes the connection only when no caller transaction owns it.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso _
            dbCommand.Connection.State = ConnectionState.Open Then

                dbCommand.Connection.Close()

            End If

        End Try

    End Function

#End Region

#Region "Retrieve Methods"

  #Region "Retrieve Overloaded Methods"

    ''' <summary>
    ''' This method is to retrieve collection of objects
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of s_CooperativeConfiguration)

        ' Criteria text is appended as-is after where, so it must be a complete SQL condition such
        ' as EmployeeId = 12; empty or Nothing criteria return every row.
        Dim sqlCommand As String = "select * from s_CooperativeConfiguration"
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = sqlCommand & " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try

            ' No transaction is used here, so the read runs on a connection the Database object
            ' opens for this reader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)

            ' The list is fully built before the Finally block closes the reader, so callers get
            ' ready objects and not a live reader.
            Return BuildList(dataReader)

        Catch ex As Exception

            Throw ex

        Finally

            ' The reader is closed even when BuildList throws; the Nothing check covers
            ' ExecuteReader failing before a reader exists.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then

                dataReader.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' This method is to retrieve collection of objects
    ''' </summary>
    Public Shared Function Retrieve() As List(Of s_CooperativeConfiguration)

        ' Empty criteria and an empty connection name read the whole table from the default
        ' database.
        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to retrieve collection of objects
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of s_CooperativeConfiguration)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' This method is to retrieve individual object
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal coopertiveconfigurationid As Integer, ByVal connectionStringName As String) As s_CooperativeConfiguration

        Dim s_cooperativeconfigurationCollection As List(Of s_CooperativeConfiguration)
        ' The key is an Integer formatted into the criteria, so the text holds only digits and an
        ' optional minus sign; e.g. 42 gives CoopertiveconfigurationID = 42.
        s_cooperativeconfigurationCollection = Retrieve(String.Format("CoopertiveconfigurationID = {0}", coopertiveconfigurationid), connectionStringName)

        ' No match returns Nothing and not an empty object; if several rows matched, only the
        ' first one read is returned.
        If s_cooperativeconfigurationCollection.Count = 0 Then
            Return Nothing
        Else
            Return s_cooperativeconfigurationCollection(0)
        End If

    End Function

    ''' <summary>
    ''' This method is to retrieve individual object
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal coopertiveconfigurationid As Integer) As s_CooperativeConfiguration

        ' Uses the default connection because the name is empty.
        RetrieveByKey = RetrieveByKey(coopertiveconfigurationid, String.Empty)

    End Function

#End Region

#End Region

#Region "Base Methods"

  #Region "BuildList Methods"

    ''' <summary>
    ''' This method is to build collection of objects according to the values passed
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of s_CooperativeConfiguration)

        Dim s_cooperativeconfigurationCollection As New List(Of s_CooperativeConfiguration)
        Dim s_cooperativeconfiguration As s_CooperativeConfiguration

        ' Each Read moves to the next row, and the loop ends when the reader is exhausted; an
        ' empty result gives an empty list, not Nothing.
        While dataReader.Read()

            s_cooperativeconfiguration = New s_CooperativeConfiguration()
            ' Columns are looked up by name, so every column read here must be in the select. A
            ' DBNull column is skipped, which leaves the property as the constructor set it.
            If (Not (IsDBNull(dataReader("CoopertiveconfigurationID")))) Then
                s_cooperativeconfiguration.CoopertiveconfigurationID = CInt(dataReader("CoopertiveconfigurationID"))
            End If
            If (Not (IsDBNull(dataReader("CoopertiveId")))) Then
                s_cooperativeconfiguration.CoopertiveId = CInt(dataReader("CoopertiveId"))
            End If
            If (Not (IsDBNull(dataReader("EmployeeId")))) Then
                s_cooperativeconfiguration.EmployeeId = CInt(dataReader("EmployeeId"))
            End If
            If (Not (IsDBNull(dataReader("SavingAmount")))) Then
                ' CDec and CDate convert the provider's boxed values; a stored type that cannot be
                ' converted raises an InvalidCastException.
                s_cooperativeconfiguration.SavingAmount = CDec(dataReader("SavingAmount"))
            End If
            If (Not (IsDBNull(dataReader("FromDate")))) Then
                s_cooperativeconfiguration.FromDate = CDate(dataReader("FromDate"))
            End If
            If (Not (IsDBNull(dataReader("ToDate")))) Then
                s_cooperativeconfiguration.ToDate = CDate(dataReader("ToDate"))
            End If
            If (Not (IsDBNull(dataReader("CreatedBy")))) Then
                s_cooperativeconfiguration.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If (Not (IsDBNull(dataReader("CreatedOn")))) Then
                s_cooperativeconfiguration.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If (Not (IsDBNull(dataReader("LastModifyBy")))) Then
                s_cooperativeconfiguration.LastModifyBy = CInt(dataReader("LastModifyBy"))
            End If
            If (Not (IsDBNull(dataReader("LastModifiedOn")))) Then
                s_cooperativeconfiguration.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            ' Each row gets a new object, so list items never share state.
            s_cooperativeconfigurationCollection.Add(s_cooperativeconfiguration)

        End While

        Return s_cooperativeconfigurationCollection

    End Function

    ''' <summary>
    ''' This method is to build collection of objects according to the values contained in datatable
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of s_CooperativeConfiguration)

        ' An empty table returns Nothing and not an empty list, so callers must test for Nothing;
        ' a Nothing table fails here.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim s_cooperativeconfigurationCollection As New List(Of s_CooperativeConfiguration)
        Dim dr As DataRow
        Dim s_cooperativeconfiguration As New s_CooperativeConfiguration
        ' The property array is read once from a template instance and reused for every row, since
        ' all items share one type.
        Dim propertyInfo As System.Reflection.PropertyInfo() = s_cooperativeconfiguration.GetType().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1

            dr = dt.Rows(i)
            s_cooperativeconfiguration = New s_CooperativeConfiguration()

            For Each p As System.Reflection.PropertyInfo In propertyInfo

                ' Every public property must have a column with the same name, or the row indexer
                ' throws. Values are assigned as stored, so each column's type must already fit
                ' its property.
                If dr(p.Name) Is DBNull.Value Then
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value.
                    p.SetValue(s_cooperativeconfiguration, Nothing, Nothing)
                Else
                    p.SetValue(s_cooperativeconfiguration, dr(p.Name), Nothing)
                End If

            Next

            s_cooperativeconfigurationCollection.Add(s_cooperativeconfiguration)

        Next

        s_cooperativeconfiguration = Nothing
        propertyInfo = Nothing

        Return s_cooperativeconfigurationCollection

    End Function

    ''' <summary>
    ''' This method is to build collection of objects according to the values contained in collection
    ''' </summary>
    Public Shared Function ToDataTable(ByVal s_cooperativeconfigurationList As List(Of s_CooperativeConfiguration)) As DataTable

        ' An empty list returns Nothing and not an empty table, and a Nothing list fails here.
        If s_cooperativeconfigurationList.Count = 0 Then
            Return Nothing
        End If

        ' Columns come from the first item's runtime type, and every later item is read with the
        ' same PropertyInfo array.
        Dim propertyInfo As System.Reflection.PropertyInfo() = s_cooperativeconfigurationList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim s_cooperativeconfiguration As s_CooperativeConfiguration
        Dim i As Integer = 0

        While (i < propertyInfo.Length)
            Dim p As System.Reflection.PropertyInfo = propertyInfo(i)
            ' A generic property type such as Nullable(Of Integer) is reduced to its type
            ' argument, because a DataColumn cannot hold a Nullable type. The text
            ' System.Nullable`1[System.Int32] is cut from the first bracket and stripped of
            ' brackets, leaving System.Int32, which Type.GetType then resolves case-insensitively
            ' without throwing.
            If p.PropertyType.IsGenericType() Then
                dt.Columns.Add(New DataColumn(p.Name, System.Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If
            i = (i + 1)
        End While

        i = 0
        While (i < s_cooperativeconfigurationList.Count)
            s_cooperativeconfiguration = s_cooperativeconfigurationList(i)
            dr = dt.NewRow()

            Dim j As Integer = 0
            Do While (j < propertyInfo.Length)
                Dim p As System.Reflection.PropertyInfo = propertyInfo(j)
                ' Empty values become DBNull so the row stores a database NULL instead of Nothing;
                ' GetValue is called a second time for a non-empty value.
                If p.GetValue(s_cooperativeconfiguration, Nothing) Is Nothing Then
                    dr(p.Name) = DBNull.Value
                Else
                    dr(p.Name) = p.GetValue(s_cooperativeconfiguration, Nothing)
                End If
                j = (j + 1)
            Loop

            ' The row joins the table only here, after all its columns are filled; NewRow alone
            ' does not add it to the table.
            dt.Rows.Add(dr)

            i = (i + 1)
        End While

        dr = Nothing
        propertyInfo = Nothing

        Return dt

    End Function

#End Region

#End Region

End Class
End Namespace
