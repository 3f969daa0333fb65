#Region "References"

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Pelravia.Bank.Model

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Moves s_LoanConfiguration records between the model and the s_LoanConfiguration table through
''' Enterprise Library Database objects, building SQL text at run time. The short overloads fill in
''' defaults and forward to one full-argument worker per operation, so Insert, Update, Delete and
''' Retrieve each share a single body that resolves the Database from a given connection-string name
''' or the ConfigManager default. Writes run either on a connection the Database opens for the call,
''' which the worker closes afterwards, or inside a caller-supplied DbTransaction whose connection
''' is left open for the caller. Reads go through Retrieve and BuildList, which map reader columns
''' to properties by name. ToListOfObjects and ToDataTable convert between lists and DataTables by
''' reflecting over the model's public properties.
''' </summary>
Public Class s_LoanConfigurationDalc
    #Region "Insert Method"

    ''' <summary>
    ''' Shortest form: no transaction and the default connection string; the new identity value is
    ''' not returned, because a literal 0 is passed in place of a ByRef variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration)
        Insert(s_loanconfiguration, Nothing, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Inserts through a named connection string instead of the ConfigManager default; the new
    ''' identity is not returned to the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal connectionStringName As String)
        Insert(s_loanconfiguration, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Passes the caller's variable ByRef through to the worker, so after the call
    ''' loanconfigurationId holds the identity generated for the new row; its incoming value is
    ''' ignored.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByRef loanconfigurationId As Integer)
        Insert(s_loanconfiguration, Nothing, String.Empty, loanconfigurationId)
    End Sub

    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal connectionStringName As String, ByRef loanconfigurationId As Integer)
        Insert(s_loanconfiguration, Nothing, connectionStringName, loanconfigurationId)
    End Sub

    ''' <summary>
    ''' Runs the insert on the transaction's connection and still hands back the new identity
    ''' through loanconfigurationId.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction, ByRef loanconfigurationId As Integer)
        Insert(s_loanconfiguration, transaction, String.Empty, loanconfigurationId)
    End Sub

    ''' <summary>
    ''' With a transaction the connection-string name only selects the Database object; the command
    ''' itself runs on the connection the transaction belongs to.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(s_loanconfiguration, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction)
        Insert(s_loanconfiguration, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Worker for every Insert overload: builds one INSERT with a parameter per column, fills each
    ''' parameter from the model, runs it and reads back the identity of the new row. A transaction
    ''' makes the call part of the caller's unit of work; without one the Database supplies its own
    ''' connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef loanconfigurationId As Integer)

        Dim db As Database
        ' An empty or Nothing name falls back to the application-wide default from ConfigManager;
        ' Update, Delete and Retrieve resolve the Database by the same rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As New StringBuilder
        Dim fieldValue As Object

        sqlQuery.Append("insert into s_LoanConfiguration(")

        ' The column list and the placeholders appended below must stay in the same order and
        ' count, 17 each; adding a column means adding it here, adding a placeholder, and adding a
        ' matching parameter.
        sqlQuery.Append("[LoanId], [EmployeeId], [TotalAmount], [PrincipalAmount], [InterestAmount], [Source], [Period], [StartingDate], [ToDate], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [totalinterestamount], [accountHeadid], [WithEffectFrom], [EntryDate]")


        sqlQuery.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, so the placeholder text here
        ' matches the names later given to AddInParameter.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("LoanId"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EmployeeId"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("TotalAmount"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("PrincipalAmount"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Source"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Period"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("StartingDate"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("ToDate"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("totalinterestamount"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("accountHeadid"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("WithEffectFrom"))


        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("EntryDate"))
        sqlQuery.Append(")")

        ' Sent in the same batch as the INSERT, so SQL Server returns the identity value created
        ' in this statement's scope; ExecuteScalar below reads it as the first column of the first
        ' row.
        sqlQuery.Append(" select scope_identity()")


        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' A nullable field without a value is sent as DBNull, giving a NULL column; with a value
        ' it is passed as-is. Unlike Update, numeric fields equal to Integer.MinValue or
        ' Decimal.MinValue are written as those numbers here.
        If s_loanconfiguration.LoanId.HasValue Then
            fieldValue = s_loanconfiguration.LoanId
        Else
            fieldValue = DBNull.Value
        End If
        ' Uses the same placeholder name as the VALUES list so the command binds this parameter to
        ' it; DbType.Int32 fixes the parameter type even when the value is DBNull.
        db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, fieldValue)


        If s_loanconfiguration.EmployeeId.HasValue Then
            fieldValue = s_loanconfiguration.EmployeeId
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, fieldValue)


        If s_loanconfiguration.TotalAmount.HasValue Then
            fieldValue = s_loanconfiguration.TotalAmount
        Else
            fieldValue = DBNull.Value
        End If
        ' Amounts are sent as DbType.Decimal; a field without a value becomes NULL, while 0 is
        ' stored as 0.
        db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, fieldValue)


        If s_loanconfiguration.PrincipalAmount.HasValue Then
            fieldValue = s_loanconfiguration.PrincipalAmount
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, fieldValue)


        If s_loanconfiguration.InterestAmount.HasValue Then
            fieldValue = s_loanconfiguration.InterestAmount
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, fieldValue)

        ' Source is a reference type, so Nothing means NULL; an empty string is still sent as an
        ' empty string.
        If Not s_loanconfiguration.Source Is Nothing Then
            fieldValue = s_loanconfiguration.Source
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.String, fieldValue)

        If s_loanconfiguration.Period.HasValue Then
            fieldValue = s_loanconfiguration.Period
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, fieldValue)

        ' Dates also go in as NULL when they equal DateTime.MinValue, so an unset date and the
        ' MinValue marker both store NULL.
        If s_loanconfiguration.StartingDate.HasValue AndAlso s_loanconfiguration.StartingDate.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.StartingDate
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("StartingDate"), DbType.DateTime, fieldValue)


        If s_loanconfiguration.ToDate.HasValue AndAlso s_loanconfiguration.ToDate.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.ToDate
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, fieldValue)


        If s_loanconfiguration.CreatedBy.HasValue Then
            fieldValue = s_loanconfiguration.CreatedBy
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, fieldValue)


        If s_loanconfiguration.CreatedOn.HasValue AndAlso s_loanconfiguration.CreatedOn.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.CreatedOn
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, fieldValue)


        If s_loanconfiguration.LastModifyBy.HasValue Then
            fieldValue = s_loanconfiguration.LastModifyBy
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, fieldValue)


        If s_loanconfiguration.LastModifiedOn.HasValue AndAlso s_loanconfiguration.LastModifiedOn.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.LastModifiedOn
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, fieldValue)


        If s_loanconfiguration.totalinterestamount.HasValue Then
            fieldValue = s_loanconfiguration.totalinterestamount
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("totalinterestamount"), DbType.Decimal, fieldValue)


        If s_loanconfiguration.accountHeadid.HasValue Then
            fieldValue = s_loanconfiguration.accountHeadid
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("accountHeadid"), DbType.Int32, fieldValue)


        If s_loanconfiguration.WithEffectFrom.HasValue AndAlso s_loanconfiguration.WithEffectFrom.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.WithEffectFrom
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, fieldValue)

        If s_loanconfiguration.EntryDate.HasValue AndAlso s_loanconfiguration.EntryDate.Value <> DateTime.MinValue Then
            fieldValue = s_loanconfiguration.EntryDate
        Else
            fieldValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, fieldValue)

        Try
            If transaction Is Nothing Then
                ' CInt converts the scalar, which scope_identity yields as a Decimal, to the
                ' Integer id; for example 42D becomes 42 and is written back to the ByRef
                ' argument.
                loanconfigurationId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ' On the caller's transaction the command uses that transaction's connection, so
                ' the insert commits or rolls back with the rest of the caller's work.
                loanconfigurationId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call that did not receive a transaction closes the connection; with a
            ' transaction the connection belongs to the caller, who still needs it to commit or
            ' roll back.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Updates the row whose loanconfigurationId matches the model's key and returns the number of
    ''' rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration) As Integer
        Return Update(s_loanconfiguration, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based update on the caller's transaction; the change becomes permanent only when the
    ''' caller commits.
    ''' </summary>
    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction) As Integer
        Return Update(s_loanconfiguration, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(s_loanconfiguration, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the given text replaces the key match as the WHERE clause, so one model's set
    ''' fields can be written to many rows; the model's loanconfigurationId is then not used.
    ''' </summary>
    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal criteria As String) As Integer
        Return Update(s_loanconfiguration, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(s_loanconfiguration, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(s_loanconfiguration, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Worker for every Update overload. Only fields that carry a value go into the SET clause, so
    ''' fields left unset on the model keep their stored values, and a field set to its type's
    ''' MinValue is written as NULL. Returns the rows affected, or 0 without touching the database
    ''' when no field is set.
    ''' </summary>
    Public Shared Function Update(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder


        ' Each block appends a comma first unless the builder is still empty, so the first
        ' assignment has no leading separator; every block must use the same parameter name as its
        ' AddInParameter call below.
        If s_loanconfiguration.LoanId.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LoanId = {0}", db.BuildParameterName("LoanId"))
        End If


        If s_loanconfiguration.EmployeeId.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        End If


        If s_loanconfiguration.TotalAmount.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("TotalAmount = {0}", db.BuildParameterName("TotalAmount"))
        End If


        If s_loanconfiguration.PrincipalAmount.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("PrincipalAmount = {0}", db.BuildParameterName("PrincipalAmount"))
        End If


        If s_loanconfiguration.InterestAmount.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
        End If

        ' Source has no NULL marker: Nothing leaves the column unchanged, and any string,
        ' including an empty one, overwrites it.
        If Not s_loanconfiguration.Source Is Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Source = {0}", db.BuildParameterName("Source"))
        End If

        If s_loanconfiguration.Period.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("Period = {0}", db.BuildParameterName("Period"))
        End If

        ' Unlike Insert, a date equal to DateTime.MinValue is still included here; its parameter
        ' below is then set to DBNull, which clears the column.
        If s_loanconfiguration.StartingDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("StartingDate = {0}", db.BuildParameterName("StartingDate"))
        End If


        If s_loanconfiguration.ToDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If


        If s_loanconfiguration.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If


        If s_loanconfiguration.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If


        If s_loanconfiguration.LastModifyBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
        End If


        If s_loanconfiguration.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        If s_loanconfiguration.totalinterestamount.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("totalinterestamount = {0}", db.BuildParameterName("totalinterestamount"))
        End If


        If s_loanconfiguration.accountHeadid.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("accountHeadid = {0}", db.BuildParameterName("accountHeadid"))
        End If


        If s_loanconfiguration.WithEffectFrom.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("WithEffectFrom = {0}", db.BuildParameterName("WithEffectFrom"))
        End If


        If s_loanconfiguration.EntryDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("EntryDate = {0}", db.BuildParameterName("EntryDate"))
        End If

        ' Checked before the WHERE clause and the UPDATE prefix are added, so a zero length means
        ' no assignments; a model with every field unset returns 0 and issues no SQL.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' The default WHERE clause matches the primary key through a parameter; a caller's
        ' criteria string is appended as SQL text exactly as given and must be a complete
        ' condition over this table's columns.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  loanconfigurationId = {0}", db.BuildParameterName("loanconfigurationId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        ' Prefixed last because the SET list had to be built, and checked for emptiness, first;
        ' with only Period set the final text is update s_LoanConfiguration set Period = (Period
        ' parameter)  where  loanconfigurationId = (key parameter).
        sqlQuery.Insert(0, "update s_LoanConfiguration set ")

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        ' Parameters are added under the same conditions as the SET entries above, so every
        ' placeholder gets exactly one parameter. A value equal to Integer.MinValue is the marker
        ' for writing NULL; any other value, such as LoanId = 7, is sent as 7.
        If s_loanconfiguration.LoanId.HasValue Then
            If s_loanconfiguration.LoanId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LoanId"), DbType.Int32, s_loanconfiguration.LoanId)
            End If
        End If


        If s_loanconfiguration.EmployeeId.HasValue Then
            If s_loanconfiguration.EmployeeId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EmployeeId"), DbType.Int32, s_loanconfiguration.EmployeeId)
            End If
        End If


        ' Decimal.MinValue plays the same NULL-marker role for the amount fields.
        If s_loanconfiguration.TotalAmount.HasValue Then
            If s_loanconfiguration.TotalAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TotalAmount"), DbType.Decimal, s_loanconfiguration.TotalAmount)
            End If
        End If


        If s_loanconfiguration.PrincipalAmount.HasValue Then
            If s_loanconfiguration.PrincipalAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PrincipalAmount"), DbType.Decimal, s_loanconfiguration.PrincipalAmount)
            End If
        End If


        If s_loanconfiguration.InterestAmount.HasValue Then
            If s_loanconfiguration.InterestAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, s_loanconfiguration.InterestAmount)
            End If
        End If

        If Not s_loanconfiguration.Source Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Source"), DbType.String, s_loanconfiguration.Source)
        End If

        If s_loanconfiguration.Period.HasValue Then
            If s_loanconfiguration.Period.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Period"), DbType.Int32, s_loanconfiguration.Period)
            End If
        End If

        ' DateTime.MinValue is the NULL marker for date fields, matching the MinValue rule Insert
        ' applies when a row is created.
        If s_loanconfiguration.StartingDate.HasValue Then
            If s_loanconfiguration.StartingDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("StartingDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("StartingDate"), DbType.DateTime, s_loanconfiguration.StartingDate)
            End If
        End If


        If s_loanconfiguration.ToDate.HasValue Then
            If s_loanconfiguration.ToDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, s_loanconfiguration.ToDate)
            End If
        End If


        If s_loanconfiguration.CreatedBy.HasValue Then
            If s_loanconfiguration.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_loanconfiguration.CreatedBy)
            End If
        End If


        If s_loanconfiguration.CreatedOn.HasValue Then
            If s_loanconfiguration.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_loanconfiguration.CreatedOn)
            End If
        End If


        If s_loanconfiguration.LastModifyBy.HasValue Then
            If s_loanconfiguration.LastModifyBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_loanconfiguration.LastModifyBy)
            End If
        End If


        If s_loanconfiguration.LastModifiedOn.HasValue Then
            If s_loanconfiguration.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_loanconfiguration.LastModifiedOn)
            End If
        End If


        If s_loanconfiguration.totalinterestamount.HasValue Then
            If s_loanconfiguration.totalinterestamount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("totalinterestamount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("totalinterestamount"), DbType.Decimal, s_loanconfiguration.totalinterestamount)
            End If
        End If


        If s_loanconfiguration.accountHeadid.HasValue Then
            If s_loanconfiguration.accountHeadid.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("accountHeadid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("accountHeadid"), DbType.Int32, s_loanconfiguration.accountHeadid)
            End If
        End If


        If s_loanconfiguration.WithEffectFrom.HasValue Then
            If s_loanconfiguration.WithEffectFrom.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, s_loanconfiguration.WithEffectFrom)
            End If
        End If


        If s_loanconfiguration.EntryDate.HasValue Then
            If s_loanconfiguration.EntryDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, s_loanconfiguration.EntryDate)
            End If
        End If

        ' Added only when the key WHERE clause was used; with caller criteria there is no key
        ' placeholder, so no key parameter is bound.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("loanconfigurationId"), DbType.Int32, s_loanconfiguration.loanconfigurationId)
        End If

        Try
            Dim retVal As Integer
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the count of rows the UPDATE touched; 0 means no row
                ' matched the key or the criteria.
                retVal = db.ExecuteNonQuery(dbCommand)
            Else
                retVal = db.ExecuteNonQuery(dbCommand, transaction)
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as Insert: close only a connection that was not supplied through
            ' a transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Deletes the row matching the model's loanconfigurationId; the model must not be Nothing,
    ''' since its key is read in the worker.
    ''' </summary>
    Public Shared Function Delete(ByVal s_loanconfiguration As s_LoanConfiguration) As Integer
        Return Delete(s_loanconfiguration, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction) As Integer
        Return Delete(s_loanconfiguration, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(s_loanconfiguration, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching the caller's SQL condition and returns how many were removed. The
    ''' criteria must be non-empty: these overloads pass Nothing for the model, and an empty
    ''' criteria makes the worker read the key from that Nothing.
    ''' </summary>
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
    ''' Worker for every Delete overload: a non-empty criteria string becomes the WHERE clause as
    ''' given; otherwise the model's key is bound as a parameter. Runs on the caller's transaction
    ''' when one is supplied and returns the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal s_loanconfiguration As s_LoanConfiguration, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand

        Dim sqlQuery As New StringBuilder

        sqlQuery.AppendFormat("delete from s_LoanConfiguration")


        ' A WHERE clause is always appended, either the key match or the caller's text, so an
        ' empty criteria falls back to deleting by key rather than producing an unconditional
        ' delete.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where loanconfigurationId =  {0}", db.BuildParameterName("loanconfigurationId"))
        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            ' Reads the key from the model; this is the only place Delete uses the model.
            db.AddInParameter(dbCommand, db.BuildParameterName("loanconfigurationId"), DbType.Int32, s_loanconfiguration.loanconfigurationId)
        End If

        Try
            Dim retVal As Integer
            If transaction Is Nothing Then
                retVal = db.ExecuteNonQuery(dbCommand)
            Else
                retVal = db.ExecuteNonQuery(dbCommand, transaction)
            End If

            Return retVal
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

#Region "Retrieve Method"

''' <summary>
''' Reads every column of the rows matching criteria, or of all rows when criteria is empty, and
''' maps them with BuildList; criteria is appended after where as SQL text. Returns an empty list,
''' not Nothing, when no row matches.
''' </summary>
Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of S_LoanConfiguration)
    Dim sqlQuery As String = "select * from s_LoanConfiguration"

    If Not String.IsNullOrEmpty(criteria) Then
        sqlQuery &= " where " & criteria
    End If

    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dataReader As DbDataReader = Nothing

    Try
        ' BuildList consumes the reader completely before the Finally closes it, so the returned
        ' list no longer depends on the reader.
        dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

        Return BuildList(dataReader)
    Catch ex As Exception
        Throw ex
    Finally
        ' Runs whether BuildList succeeded or threw, so the reader is not left open; the IsClosed
        ' check avoids closing it a second time.
        If Not dataReader Is Nothing Then
            If Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End If

    End Try

End Function


    ''' <summary>
    ''' Returns every row of the table using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of S_LoanConfiguration)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of S_LoanConfiguration)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Turns the key into a criteria string such as loanconfigurationId = 42 and returns the first
    ''' match, or Nothing when none exists; the key is an Integer formatted by String.Format, so the
    ''' text holds only digits and an optional minus sign.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal loanconfigurationid As Integer, ByVal connectionStringName As String) As S_LoanConfiguration
        Dim s_loanconfigurationList As List(Of S_LoanConfiguration) = Retrieve(String.Format("loanconfigurationId = {0}", loanconfigurationid), connectionStringName)

        If s_loanconfigurationList.Count = 0 Then
            Return Nothing
        Else
            Return s_loanconfigurationList.Item(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal loanconfigurationid As Integer) As S_LoanConfiguration
        Return RetrieveByKey(loanconfigurationid, String.Empty)
    End Function

    ''' <summary>
    ''' Creates one model per reader row, reading columns by name; a column absent from the result
    ''' set makes the indexer throw. DBNull columns are skipped, so the property keeps whatever
    ''' value a new S_LoanConfiguration starts with.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of S_LoanConfiguration)
        Dim s_loanconfigurationList As New List(Of S_LoanConfiguration)
        Dim s_loanconfiguration As S_LoanConfiguration

        While dataReader.Read()
            s_loanconfiguration = New S_LoanConfiguration()
            ' The key column is mapped too, so models returned by Retrieve can be passed back to
            ' key-based Update or Delete.
            If Not IsDBNull(dataReader("loanconfigurationId")) Then
                s_loanconfiguration.loanconfigurationId = CType(dataReader("loanconfigurationId"), Integer)
            End If
            If Not IsDBNull(dataReader("LoanId")) Then
                s_loanconfiguration.LoanId = CType(dataReader("LoanId"), Integer)
            End If
            If Not IsDBNull(dataReader("EmployeeId")) Then
                s_loanconfiguration.EmployeeId = CType(dataReader("EmployeeId"), Integer)
            End If
            If Not IsDBNull(dataReader("TotalAmount")) Then
                s_loanconfiguration.TotalAmount = CType(dataReader("TotalAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("PrincipalAmount")) Then
                s_loanconfiguration.PrincipalAmount = CType(dataReader("PrincipalAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("InterestAmount")) Then
                s_loanconfiguration.InterestAmount = CType(dataReader("InterestAmount"), Decimal)
            End If
            If Not IsDBNull(dataReader("Source")) Then
                s_loanconfiguration.Source = CType(dataReader("Source"), String)
            End If
            ' EMI is read from the table here, though the Insert and Update SQL in this class do
            ' not write it.
            If Not IsDBNull(dataReader("EMI")) Then
                s_loanconfiguration.EMI = CType(dataReader("EMI"), Decimal)
            End If
            If Not IsDBNull(dataReader("Period")) Then
                s_loanconfiguration.Period = CType(dataReader("Period"), Integer)
            End If
            If Not IsDBNull(dataReader("StartingDate")) Then
                s_loanconfiguration.StartingDate = CType(dataReader("StartingDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("ToDate")) Then
                s_loanconfiguration.ToDate = CType(dataReader("ToDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                s_loanconfiguration.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                s_loanconfiguration.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifyBy")) Then
                s_loanconfiguration.LastModifyBy = CType(dataReader("LastModifyBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                s_loanconfiguration.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("totalinterestamount")) Then
                s_loanconfiguration.totalinterestamount = CType(dataReader("totalinterestamount"), Decimal)
            End If
            If Not IsDBNull(dataReader("accountHeadid")) Then
                s_loanconfiguration.accountHeadid = CType(dataReader("accountHeadid"), Integer)
            End If
            If Not IsDBNull(dataReader("WithEffectFrom")) Then
                s_loanconfiguration.WithEffectFrom = CType(dataReader("WithEffectFrom"), DateTime)
            End If
            If Not IsDBNull(dataReader("EntryDate")) Then
                s_loanconfiguration.EntryDate = CType(dataReader("EntryDate"), DateTime)
            End If

            s_loanconfigurationList.Add(s_loanconfiguration)
        End While

        Return s_loanconfigurationList
    End Function

#End Region

#Region "ToList Method"

    ''' <summary>
    ''' Maps each DataRow to a new model by matching every public property to a column of the same
    ''' name, so the table must contain a column for each property or the row indexer throws. Values
    ''' are assigned as stored and must be assignable to the property types. Returns Nothing, not an
    ''' empty list, for a table without rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As System.Data.DataTable) As List(Of S_LoanConfiguration)
        If dt.Rows.Count = 0 Then ' It will check the Records is Exists or not 
            Return Nothing
        End If
        Dim s_loanconfigurationList As New List(Of S_LoanConfiguration)
        ' This first instance only supplies the property list; each row below gets its own new
        ' object.
        Dim s_loanconfiguration As New S_LoanConfiguration
        Dim properties() As PropertyInfo = s_loanconfiguration.GetType.GetProperties()
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            s_loanconfiguration = New S_LoanConfiguration
            For Each [property] As PropertyInfo In properties
                ' DBNull becomes Nothing, which leaves a Nullable property without a value and a
                ' reference-typed property as Nothing.
                If dr([property].Name) Is DBNull.Value Then
                    [property].SetValue(s_loanconfiguration, Nothing, Nothing)
                Else
                    ' The stored value is assigned without conversion, for example a decimal
                    ' column holding 1500.00 into a Nullable(Of Decimal) property.
                    [property].SetValue(s_loanconfiguration, dr([property].Name), Nothing)
                End If
            Next
            s_loanconfigurationList.Add(s_loanconfiguration)
        Next
        s_loanconfiguration = Nothing
        properties = Nothing
        Return s_loanconfigurationList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item and one row per
    ''' item. Returns Nothing for an empty list; the list itself must not be Nothing, because Count
    ''' is read first.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal s_loanconfigurationList As List(Of S_LoanConfiguration)) As System.Data.DataTable
        If s_loanconfigurationList.Count = 0 Then ' It will check the Records is Exists or not 
            Return Nothing
        End If
        ' The property list comes from the first element's runtime type and is reused for every
        ' row, so all items are expected to share that type.
        Dim properties() As PropertyInfo = s_loanconfigurationList(0).GetType.GetProperties()
        Dim table As New DataTable
        Dim index As Integer
        Dim dr As DataRow
        For index = 0 To properties.Length - 1
            Dim [property] As PropertyInfo = properties(index)
            ' A generic property type is treated as Nullable(Of T) and its underlying type is
            ' recovered from the type name: System.Nullable`1[System.Int32] is cut at the first [
            ' to [System.Int32], the brackets are removed to leave System.Int32, and Type.GetType
            ' resolves it without throwing and ignoring case. DataColumn does not accept Nullable
            ' types, hence the unwrap.
            If [property].PropertyType.IsGenericType Then 'NULLABLE PROPERTY
                table.Columns.Add(New DataColumn([property].Name, Type.GetType(([property].PropertyType.ToString.Substring([property].PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", "")), False, True)))
            Else
                table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        index = 0
        While index < s_loanconfigurationList.Count
            Dim s_loanconfiguration As S_LoanConfiguration = s_loanconfigurationList.Item(index)
            dr = table.NewRow()
            For i As Integer = 0 To properties.Length - 1
                Dim [property] As PropertyInfo = properties(i)
                ' A Nullable property without a value boxes to Nothing and is stored as DBNull; a
                ' present value boxes to its underlying type, which matches the unwrapped column
                ' type.
                If [property].GetValue(s_loanconfiguration, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(s_loanconfiguration, Nothing)
                End If
            Next
            table.Rows.Add(dr)
            index += 1
        End While
        dr = Nothing
        properties = Nothing
        Return table
    End Function

#End Region

End Class
End Namespace
