Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Maps g_hoAddress objects to the g_hoAddress table through Enterprise Library Database objects,
''' building parameterised SQL text by hand for insert, update, delete and select. Each operation
''' has a family of thin overloads that fill in defaults and forward to one full method. That method
''' takes the entity, an optional raw WHERE fragment, an optional DbTransaction and an optional
''' connection string name, and an empty name falls back to ConfigManager.ConnectionStringName. When
''' a transaction is passed, the statement runs on it and its connection is left open for the
''' caller; otherwise the method closes any connection still open on the command. Reads go through
''' BuildList, which maps reader columns by name, and two reflection helpers convert between lists
''' of g_hoAddress and DataTables by matching public property names to column names.
''' </summary>
Public Class g_hoAddressDalc
#Region "Insert Methods"
    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress)
        ' The generated identity lands in this local and is discarded; callers that need the new
        ' key use an overload that takes AddressId ByRef.
        Dim AddressId As Integer = 0
        Insert(g_hoaddress, Nothing, String.Empty, AddressId)
    End Sub

    ''' <summary>
    ''' Same as the default insert but on the named connection; an empty name still falls back to
    ''' the configured default.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal connectionStringName As String)
        Dim AddressId As Integer = 0
        Insert(g_hoaddress, Nothing, connectionStringName, AddressId)
    End Sub

    ''' <summary>
    ''' AddressId is ByRef and receives the identity generated for the new row; if execution throws,
    ''' the assignment never happens and the caller's value is left as it was.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByRef AddressId As Integer)
        Insert(g_hoaddress, Nothing, String.Empty, AddressId)
    End Sub

    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal connectionStringName As String, ByRef AddressId As Integer)
        Insert(g_hoaddress, Nothing, connectionStringName, AddressId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the row stays uncommitted and the connection stays
    ''' open until the caller commits or rolls back.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction, _
    ByRef AddressId As Integer)
        Insert(g_hoaddress, transaction, String.Empty, AddressId)
    End Sub

    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction, _
    ByVal connectionStringName As String)
        Dim AddressId As Integer = 0
        Insert(g_hoaddress, transaction, connectionStringName, AddressId)
    End Sub

    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction)
        Dim AddressId As Integer = 0
        Insert(g_hoaddress, transaction, String.Empty, AddressId)
    End Sub


    ''' <summary>
    ''' Builds one INSERT for all sixteen data columns with a trailing SELECT SCOPE_IDENTITY(), so a
    ''' single ExecuteScalar both writes the row and returns its key. AddressId itself is not in the
    ''' column list; the database generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction, _
    ByVal connectionStringName As String, ByRef AddressId As Integer)
        Dim db As Database
        ' Nothing and the empty string both select the default connection string name from
        ' ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim parameterValue As Object
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into g_hoAddress(")
        ' Column names and the VALUES list are matched by position in SQL, so they must stay in
        ' the same order; adding a column means adding it in both places and adding an
        ' AddInParameter call below.
        sqlCommand.Append("[AddressLine1], [AddressLine2], [AddressLine3], [AddressLine4], [PinCode], [Country], [Email], [Telephone1], [Telephone2], [Mobile], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Cityid], [stateid]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AddressLine1"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressLine2"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressLine3"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AddressLine4"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PinCode"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Country"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Email"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Telephone1"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Telephone2"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Mobile"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Cityid"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("stateid"))
        sqlCommand.Append(")")
        ' The identity is read in the same batch and scope as the insert; SCOPE_IDENTITY returns a
        ' numeric value, which CInt below converts to Integer.
        sqlCommand.Append(" select scope_identity()")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Each reference-type field maps Nothing to DBNull.Value so the column receives SQL NULL
        ' explicitly; an empty string is not Nothing and is stored as an empty string.
        If g_hoaddress.AddressLine1 IsNot Nothing Then
            parameterValue = g_hoaddress.AddressLine1
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressLine1"), DbType.String, _
        parameterValue)
        If g_hoaddress.AddressLine2 IsNot Nothing Then
            parameterValue = g_hoaddress.AddressLine2
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressLine2"), DbType.String, _
        parameterValue)
        If g_hoaddress.AddressLine3 IsNot Nothing Then
            parameterValue = g_hoaddress.AddressLine3
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressLine3"), DbType.String, _
        parameterValue)
        If g_hoaddress.AddressLine4 IsNot Nothing Then
            parameterValue = g_hoaddress.AddressLine4
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressLine4"), DbType.String, _
        parameterValue)
        If g_hoaddress.PinCode IsNot Nothing Then
            parameterValue = g_hoaddress.PinCode
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PinCode"), DbType.String, parameterValue)
        If g_hoaddress.Country IsNot Nothing Then
            parameterValue = g_hoaddress.Country
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Country"), DbType.String, parameterValue)
        If g_hoaddress.Email IsNot Nothing Then
            parameterValue = g_hoaddress.Email
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Email"), DbType.String, parameterValue)
        If g_hoaddress.Telephone1 IsNot Nothing Then
            parameterValue = g_hoaddress.Telephone1
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Telephone1"), DbType.String, parameterValue)
        If g_hoaddress.Telephone2 IsNot Nothing Then
            parameterValue = g_hoaddress.Telephone2
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Telephone2"), DbType.String, parameterValue)
        If g_hoaddress.Mobile IsNot Nothing Then
            parameterValue = g_hoaddress.Mobile
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Mobile"), DbType.String, parameterValue)
        ' A Nullable without a value becomes NULL. Integer.MinValue gets no special handling here,
        ' unlike in Update, so a CreatedBy of Integer.MinValue is inserted as that number.
        If g_hoaddress.CreatedBy.HasValue Then
                parameterValue = g_hoaddress.CreatedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)
        ' DateTime.MinValue counts as no date and is stored as NULL, the same meaning Update gives
        ' it when clearing a date column.
        If g_hoaddress.CreatedOn.HasValue AndAlso g_hoaddress.CreatedOn.Value <> DateTime.MinValue Then
                parameterValue = g_hoaddress.CreatedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)
        If g_hoaddress.LastModifiedBy.HasValue Then
                parameterValue = g_hoaddress.LastModifiedBy
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)
        If g_hoaddress.LastModifiedOn.HasValue AndAlso g_hoaddress.LastModifiedOn.Value <> DateTime.MinValue Then
                parameterValue = g_hoaddress.LastModifiedOn
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)
        If g_hoaddress.Cityid.HasValue Then
                parameterValue = g_hoaddress.Cityid
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Cityid"), DbType.Int32, parameterValue)
        If g_hoaddress.stateid.HasValue Then
                parameterValue = g_hoaddress.stateid
        Else
            parameterValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("stateid"), DbType.Int32, parameterValue)
        ' Without a transaction, the Database object supplies the connection; with one, the
        ' command runs on the transaction's connection and becomes part of that unit of work.
        Try
            If transaction Is Nothing Then
                AddressId = CInt(db.ExecuteScalar(cmd))
            Else
                AddressId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only when no transaction was given; a transaction's connection belongs to the
            ' caller and must stay open until it commits or rolls back.
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' Updates the row whose AddressId matches the entity, using the default connection; returns
    ''' the number of rows affected, or 0 when no field is set.
    ''' </summary>
    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress) As Integer
        Update = Update(g_hoaddress, Nothing, Nothing, String.Empty)
    End Function

    ''' <summary>
    ''' Same update by key, run inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction) As Integer
        Update = Update(g_hoaddress, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction, _
    ByVal connectionStringName As String) As Integer
        Update = Update(g_hoaddress, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria replaces the AddressId filter with raw SQL appended after WHERE, so
    ''' g_hoaddress.AddressId is then ignored and several rows can change at once; values inside
    ''' criteria are inlined text, not parameters.
    ''' </summary>
    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal criteria As String) As Integer
        Update = Update(g_hoaddress, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal criteria As String, _
    ByVal connectionStringName As String) As Integer
        Update = Update(g_hoaddress, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal criteria As String, _
    ByVal transaction As DbTransaction) As Integer
        Update = Update(g_hoaddress, criteria, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal g_hoaddress As g_hoAddress, ByVal criteria As String, _
    ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()
        If g_hoaddress.AddressLine1 IsNot Nothing Then
            ' The builder stays empty until the first set field, so this adds a comma only between
            ' assignments; the same check repeats for every column.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine1 = {0}", db.BuildParameterName("AddressLine1"))
        End If
        If g_hoaddress.AddressLine2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine2 = {0}", db.BuildParameterName("AddressLine2"))
        End If
        If g_hoaddress.AddressLine3 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine3 = {0}", db.BuildParameterName("AddressLine3"))
        End If
        If g_hoaddress.AddressLine4 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("AddressLine4 = {0}", db.BuildParameterName("AddressLine4"))
        End If
        If g_hoaddress.PinCode IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("PinCode = {0}", db.BuildParameterName("PinCode"))
        End If
        If g_hoaddress.Country IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Country = {0}", db.BuildParameterName("Country"))
        End If
        If g_hoaddress.Email IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Email = {0}", db.BuildParameterName("Email"))
        End If
        If g_hoaddress.Telephone1 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Telephone1 = {0}", db.BuildParameterName("Telephone1"))
        End If
        If g_hoaddress.Telephone2 IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Telephone2 = {0}", db.BuildParameterName("Telephone2"))
        End If
        If g_hoaddress.Mobile IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Mobile = {0}", db.BuildParameterName("Mobile"))
        End If
        If g_hoaddress.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        ' Unlike Insert, a DateTime.MinValue CreatedOn is still placed in the SET list here; it
        ' becomes NULL when the parameter is added further down.
        If g_hoaddress.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If g_hoaddress.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If g_hoaddress.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If
        If g_hoaddress.Cityid.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Cityid = {0}", db.BuildParameterName("Cityid"))
        End If
        If g_hoaddress.stateid.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("stateid = {0}", db.BuildParameterName("stateid"))
        End If

        ' If no field is set, there is nothing to update; returning 0 skips the database, and
        ' callers get the same result as an update that matched no rows.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  AddressId = {0}", db.BuildParameterName("AddressId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix is inserted only after the emptiness check above, because that check relies
        ' on the builder holding nothing but SET assignments.
        sqlCommand.Insert(0, "update g_hoAddress set ")
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under exactly the same conditions as the SET entries above; the two
        ' blocks must change together so every name in the SET text has a matching parameter when
        ' the command runs.
        If g_hoaddress.AddressLine1 IsNot Nothing Then
            ' Strings have no sentinel value: this method can set a string column to a value or to
            ' an empty string, but it cannot write NULL to it.
            db.AddInParameter(cmd, db.BuildParameterName("AddressLine1"), DbType.String, g_hoaddress.AddressLine1)
        End If
        If g_hoaddress.AddressLine2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("AddressLine2"), DbType.String, g_hoaddress.AddressLine2)
        End If
        If g_hoaddress.AddressLine3 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("AddressLine3"), DbType.String, g_hoaddress.AddressLine3)
        End If
        If g_hoaddress.AddressLine4 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("AddressLine4"), DbType.String, g_hoaddress.AddressLine4)
        End If
        If g_hoaddress.PinCode IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PinCode"), DbType.String, g_hoaddress.PinCode)
        End If
        If g_hoaddress.Country IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Country"), DbType.String, g_hoaddress.Country)
        End If
        If g_hoaddress.Email IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Email"), DbType.String, g_hoaddress.Email)
        End If
        If g_hoaddress.Telephone1 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Telephone1"), DbType.String, g_hoaddress.Telephone1)
        End If
        If g_hoaddress.Telephone2 IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Telephone2"), DbType.String, g_hoaddress.Telephone2)
        End If
        If g_hoaddress.Mobile IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Mobile"), DbType.String, g_hoaddress.Mobile)
        End If
        ' Integer.MinValue is the sentinel for clearing an integer column: the column stays in the
        ' SET list, but its parameter carries DBNull.Value. Any other value is written as given.
        If g_hoaddress.CreatedBy.HasValue Then
            If g_hoaddress.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, g_hoaddress.CreatedBy)
            End If
        End If
        ' Likewise, DateTime.MinValue clears a date column to NULL, while any other date is
        ' written as given.
        If g_hoaddress.CreatedOn.HasValue Then
            If g_hoaddress.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, g_hoaddress.CreatedOn)
            End If
        End If
        If g_hoaddress.LastModifiedBy.HasValue Then
            If g_hoaddress.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, g_hoaddress.LastModifiedBy)
            End If
        End If
        If g_hoaddress.LastModifiedOn.HasValue Then
            If g_hoaddress.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, g_hoaddress.LastModifiedOn)
            End If
        End If
        If g_hoaddress.Cityid.HasValue Then
            If g_hoaddress.Cityid.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Cityid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Cityid"), DbType.Int32, g_hoaddress.Cityid)
            End If
        End If
        If g_hoaddress.stateid.HasValue Then
            If g_hoaddress.stateid.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("stateid"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("stateid"), DbType.Int32, g_hoaddress.stateid)
            End If
        End If
        ' The AddressId parameter exists only when the default filter was written into the text;
        ' with criteria, the entity's key is never sent.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, g_hoaddress.AddressId)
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
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Deletes the row whose AddressId matches the entity's key; returns the rows affected, which
    ''' is 0 if none matched.
    ''' </summary>
    Public Shared Function Delete(ByVal g_hoaddress As g_hoAddress) As Integer
        Delete = Delete(g_hoaddress, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(g_hoaddress, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal g_hoaddress As g_hoAddress, ByVal transaction As DbTransaction, _
    ByVal connectionStringName As String) As Integer
        Delete = Delete(g_hoaddress, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing as the entity, so criteria must be non-empty; with
    ''' an empty criteria, the full method would read AddressId from Nothing. The fragment is pasted
    ''' after WHERE, so it can delete any number of rows.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Delete = Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' With no criteria, the entity must not be Nothing and only its AddressId is used; with
    ''' criteria, the entity is not read at all.
    ''' </summary>
    Public Shared Function Delete(ByVal g_hoaddress As g_hoAddress, ByVal criteria As String, ByVal transaction As DbTransaction, _
    ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from g_hoAddress")
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AddressId =  {0}", db.BuildParameterName("AddressId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Uses the same condition as the WHERE choice above, so the AddressId parameter exists
        ' exactly when the text names it.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, g_hoaddress.AddressId)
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
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Retrieve Methods"
    ''' <summary>
    ''' Runs select * with an optional raw WHERE fragment and maps every row through BuildList. An
    ''' empty or Nothing criteria returns the whole table, and no match gives an empty list rather
    ''' than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of g_hoAddress)
        Dim commandText As String = "select * from g_hoAddress"
        If Not String.IsNullOrEmpty(criteria) Then
            commandText += " where " & criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim reader As DbDataReader = Nothing
        Try
            ' The reader is fully consumed by BuildList before the Finally block closes it, and it
            ' is closed whether mapping succeeds or throws.
            reader = DirectCast(db.ExecuteReader(CommandType.Text, commandText), DbDataReader)
            Return BuildList(reader)
        Catch ex As Exception
            Throw ex
        Finally
            If (Not reader Is Nothing) AndAlso (Not reader.IsClosed) Then
                reader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row in the table, read from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of g_hoAddress)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of g_hoAddress)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' The key is formatted into the criteria text, so addressid 42 gives the filter AddressId =
    ''' 42. Returns Nothing when no row matches, otherwise the first row of the list.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal addressid As Integer, ByVal connectionStringName As String) As g_hoAddress
        Dim list As List(Of g_hoAddress) = (Retrieve(String.Format("AddressId = {0}", addressid), connectionStringName))
        If list.Count = 0 Then
            Return Nothing
        Else
            Return list(0)
        End If
    End Function

    ''' <summary>
    ''' Key lookup on the default connection; an empty connection name falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal addressid As Integer) As g_hoAddress
        RetrieveByKey = RetrieveByKey(addressid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads until the reader is exhausted, creating one g_hoAddress per row. All seventeen columns
    ''' are looked up by name, so the result set must contain every one of them; a NULL column skips
    ''' the assignment and leaves that property as the constructor set it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of g_hoAddress)
        Dim g_hoaddressList As New List(Of g_hoAddress)
        Dim address As g_hoAddress
        While dataReader.Read()
            address = New g_hoAddress()
            If Not IsDBNull(dataReader("AddressId")) Then
                address.AddressId = CInt(dataReader("AddressId"))
            End If
            If Not IsDBNull(dataReader("AddressLine1")) Then
                address.AddressLine1 = CStr(dataReader("AddressLine1"))
            End If
            If Not IsDBNull(dataReader("AddressLine2")) Then
                address.AddressLine2 = CStr(dataReader("AddressLine2"))
            End If
            If Not IsDBNull(dataReader("AddressLine3")) Then
                address.AddressLine3 = CStr(dataReader("AddressLine3"))
            End If
            If Not IsDBNull(dataReader("AddressLine4")) Then
                address.AddressLine4 = CStr(dataReader("AddressLine4"))
            End If
            If Not IsDBNull(dataReader("PinCode")) Then
                address.PinCode = CStr(dataReader("PinCode"))
            End If
            If Not IsDBNull(dataReader("Country")) Then
                address.Country = CStr(dataReader("Country"))
            End If
            If Not IsDBNull(dataReader("Email")) Then
                address.Email = CStr(dataReader("Email"))
            End If
            If Not IsDBNull(dataReader("Telephone1")) Then
                address.Telephone1 = CStr(dataReader("Telephone1"))
            End If
            If Not IsDBNull(dataReader("Telephone2")) Then
                address.Telephone2 = CStr(dataReader("Telephone2"))
            End If
            If Not IsDBNull(dataReader("Mobile")) Then
                address.Mobile = CStr(dataReader("Mobile"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                address.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                address.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                address.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                address.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            If Not IsDBNull(dataReader("Cityid")) Then
                address.Cityid = CInt(dataReader("Cityid"))
            End If
            If Not IsDBNull(dataReader("stateid")) Then
                address.stateid = CInt(dataReader("stateid"))
            End If
            g_hoaddressList.Add(address)
        End While
        Return g_hoaddressList
    End Function
#End Region

#Region " To List of Objects "

    ''' <summary>
    ''' Maps each DataRow to a g_hoAddress by reflection, filling every public property from the
    ''' column with the same name. An empty table returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of g_hoAddress)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim g_hoaddressList As New List(Of g_hoAddress)
        Dim address As g_hoAddress
        address = New g_hoAddress
        ' The property list is read once from a throwaway instance and then reused for every row.
        Dim fields() As PropertyInfo = address.GetType.GetProperties
        Dim row As DataRow
        For RowCount As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(RowCount)
            address = New g_hoAddress
            For Each field As PropertyInfo In fields
                ' Every property needs a column of the same name, or row.Item throws. DBNull
                ' becomes Nothing, and other values are assigned exactly as stored, so each
                ' column's type must be assignable to its property's type.
                If row.Item(field.Name) Is DBNull.Value Then
                    field.SetValue(address, Nothing, Nothing)
                Else
                    field.SetValue(address, row.Item(field.Name), Nothing)
                End If
            Next
            g_hoaddressList.Add(address)
        Next
        address = Nothing
        fields = Nothing
        Return g_hoaddressList
    End Function

#End Region

#Region " To DataTable "

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item's type and one row
    ''' per item; an empty list returns Nothing.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal g_hoaddressList As List(Of g_hoAddress)) As DataTable
        If g_hoaddressList.Count = 0 Then Return Nothing
        Dim fields() As PropertyInfo = g_hoaddressList.Item(0).GetType.GetProperties
        Dim table As New DataTable
        For RowCount As Integer = 0 To fields.Length - 1
            Dim field As PropertyInfo = fields(RowCount)
            ' DataColumn does not accept Nullable types, so the type argument is taken from the
            ' type's name. Nullable(Of Integer) prints as System.Nullable`1[System.Int32]; the
            ' text from the first bracket is [System.Int32], and stripping the brackets leaves
            ' System.Int32. GetType is called case-insensitively and without throwing.
            If field.PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn(field.Name, System.Type.GetType(field.PropertyType.ToString.Substring(field.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn(field.Name, field.PropertyType))
            End If
        Next
        Dim address As g_hoAddress
        Dim row As DataRow
        For RowCount As Integer = 0 To g_hoaddressList.Count - 1
            address = g_hoaddressList.Item(RowCount)
            row = table.NewRow
            For Each field As PropertyInfo In fields
                ' A property that returns Nothing, including a Nullable without a value, is stored
                ' as DBNull.Value, the DataTable's own null marker.
                If field.GetValue(address, Nothing) Is Nothing Then
                    row.Item(field.Name) = DBNull.Value
                Else
                    row.Item(field.Name) = field.GetValue(address, Nothing)
                End If
            Next
            table.Rows.Add(row)
        Next
        row = Nothing
        fields = Nothing
        Return table
    End Function

#End Region

End Class
End Namespace
