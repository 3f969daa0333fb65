#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
''' <summary>
''' Reads and writes rows of the b_ConTrfHistory table through an Enterprise Library Database
''' object, mapping each column to the property of b_ConTrfHistory with the same name. Each group of
''' Insert, Update, Delete and Retrieve overloads fills in defaults and forwards to one full
''' overload. That overload picks the database (the named connection string, or
''' ConfigManager.ConnectionStringName when the name is empty), builds parameterized SQL text and
''' runs it, either on a connection of its own or inside a caller's transaction. A connection is
''' closed in Finally only when no transaction was passed; with a transaction, the caller owns the
''' connection and decides on commit or rollback. Retrieve feeds a data reader into BuildList, while
''' ToListOfObjects and ToDataTable convert between DataTable rows and lists by reflecting over
''' property names.
''' </summary>
Public Class b_ConTrfHistoryDalc

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory)

        ' The local exists only because the full overload takes the identity ByRef; the value
        ' written back to it is discarded.
        Dim ConTrfHistoryId As Integer = 0
        ' Passing Nothing for the transaction and an empty connection string name makes the full
        ' overload open its own connection to the default database from
        ' ConfigManager.ConnectionStringName.
        Insert(b_contrfhistory, Nothing, String.Empty, ConTrfHistoryId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal connectionStringName As String)

        Dim ConTrfHistoryId As Integer = 0
        ' The named connection string is passed through with no transaction, so the full overload
        ' opens the connection and closes it again in its Finally block.
        Insert(b_contrfhistory, Nothing, connectionStringName, ConTrfHistoryId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="ConTrfHistoryId">Identity No</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByRef ConTrfHistoryId As Integer)

        ' The caller's ConTrfHistoryId variable receives the scope_identity value once the insert
        ' succeeds; if the insert throws, the variable is not assigned.
        Insert(b_contrfhistory, Nothing, String.Empty, ConTrfHistoryId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    ''' <param name="ConTrfHistoryId">Identity No.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal connectionStringName As String, ByRef ConTrfHistoryId As Integer)

        Insert(b_contrfhistory, Nothing, connectionStringName, ConTrfHistoryId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="ConTrfHistoryId">Identity No.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction, ByRef ConTrfHistoryId As Integer)

        ' The insert joins the caller's transaction. The full overload leaves that connection
        ' open, and the new row becomes permanent only when the caller commits.
        Insert(b_contrfhistory, transaction, String.Empty, ConTrfHistoryId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        Dim ConTrfHistoryId As Integer = 0
        ' The identity returned by the full overload goes to a local and is dropped; use the ByRef
        ' overloads when the new key is needed.
        Insert(b_contrfhistory, transaction, connectionStringName, ConTrfHistoryId)

    End Sub


    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction)

        Dim ConTrfHistoryId As Integer = 0
        ' Runs on the default connection string inside the caller's transaction and ignores the
        ' generated key.
        Insert(b_contrfhistory, transaction, String.Empty, ConTrfHistoryId)

    End Sub

    ''' <summary>
    ''' Inserts a record into the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to insert.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    ''' <param name="ConTrfHistoryId">Identity No.</param>
    Public Shared Sub Insert(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ConTrfHistoryId As Integer)
        ' This database choice is repeated in Update, Delete and Retrieve: a Nothing or empty name
        ' falls back to the configured default, and any other name must exist in configuration.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        ' The column list and the values list must stay in the same order. Each name given to
        ' BuildParameterName here must match a parameter added below, or execution fails with an
        ' unbound placeholder.
        Dim sqlCommand As New StringBuilder()
        sqlCommand.Append("insert into b_ConTrfHistory(")
        sqlCommand.Append("[ClientId], [ParentClientId], [FromDate], [ToDate], [RelivingDate], [Remarks], [JoiningDate], [IsLock], [CreatedOn], [CreatedBy], [LastModifyOn], [LastModifiedBy]")
        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same bare name serves
        ' both the SQL text and the AddInParameter call.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("ClientId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ParentClientId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("FromDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ToDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RelivingDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("Remarks"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("JoiningDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsLock"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifyOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.Append(")")
        ' Appending select scope_identity() in the same batch returns the identity created by this
        ' insert in this scope, so ExecuteScalar below reads the new key as its single result.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' paramValue is reassigned before every AddInParameter, so no value can carry over from
        ' one column to the next.
        Dim paramValue As Object

        ' A Nullable Int32 without a value is sent as DBNull and stored as NULL. Unlike Update,
        ' Insert has no Int32.MinValue marker, so that value is inserted as a number.
        If (b_contrfhistory.ClientId.HasValue) Then
            paramValue = b_contrfhistory.ClientId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, paramValue)

        If (b_contrfhistory.ParentClientId.HasValue) Then
            paramValue = b_contrfhistory.ParentClientId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, paramValue)

        ' A missing date and DateTime.MinValue are both stored as NULL. This also keeps the
        ' minimum .NET date, which is outside the SQL Server datetime range, out of the command.
        If (b_contrfhistory.FromDate.HasValue AndAlso b_contrfhistory.FromDate.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.FromDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, paramValue)

        If (b_contrfhistory.ToDate.HasValue AndAlso b_contrfhistory.ToDate.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.ToDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, paramValue)

        If (b_contrfhistory.RelivingDate.HasValue AndAlso b_contrfhistory.RelivingDate.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.RelivingDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RelivingDate"), DbType.DateTime, paramValue)

        ' Remarks is a reference type, so only Nothing becomes NULL; an empty string is inserted
        ' as an empty string.
        If (b_contrfhistory.Remarks IsNot Nothing) Then
            paramValue = b_contrfhistory.Remarks
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, paramValue)

        If (b_contrfhistory.JoiningDate.HasValue AndAlso b_contrfhistory.JoiningDate.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.JoiningDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("JoiningDate"), DbType.DateTime, paramValue)

        ' Boolean has no marker value; only a missing IsLock is stored as NULL.
        If (b_contrfhistory.IsLock.HasValue) Then
            paramValue = b_contrfhistory.IsLock
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsLock"), DbType.Boolean, paramValue)

        ' The same DateTime.MinValue-to-NULL rule applies to the audit date, so an unset CreatedOn
        ' on a new object never reaches the table as a real date.
        If (b_contrfhistory.CreatedOn.HasValue AndAlso b_contrfhistory.CreatedOn.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        ' CreatedBy follows the Int32 rule: missing becomes NULL and every other value is stored
        ' as given.
        If (b_contrfhistory.CreatedBy.HasValue) Then
            paramValue = b_contrfhistory.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        If (b_contrfhistory.LastModifyOn.HasValue AndAlso b_contrfhistory.LastModifyOn.Value <> DateTime.MinValue) Then
            paramValue = b_contrfhistory.LastModifyOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, paramValue)

        If (b_contrfhistory.LastModifiedBy.HasValue) Then
            paramValue = b_contrfhistory.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        ' ExecuteScalar returns the first column of the first row, here the scope_identity value,
        ' and the assignment converts it implicitly to Integer.
        Try
            ' Without a transaction, the Database object supplies a connection for this one call.
            ' With a transaction, the command runs on that transaction's connection.
            If (transaction Is Nothing) Then
                ConTrfHistoryId = db.ExecuteScalar(dbCommand)
            Else
                ConTrfHistoryId = db.ExecuteScalar(dbCommand, transaction)
            End If

        Catch ex As Exception
            ' Any failure reaches the caller unchanged; nothing is rolled back here, so with a
            ' transaction the caller decides what to do.
            Throw (ex)

        Finally
            ' The connection is closed only when this method owns it. A connection belonging to a
            ' caller's transaction stays open so later commands can run on it before the commit.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing) Then
                If (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

    End Sub

#End Region


#Region "Update Methods"

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory) As Integer
        ' With no criteria and no transaction, the update targets the row whose key is
        ' b_contrfhistory.ConTrfHistoryId on the default connection. It returns the number of rows
        ' affected, or 0 when no property has a value.
        Dim result As Integer = Update(b_contrfhistory, Nothing, Nothing, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction) As Integer
        ' The key filter on ConTrfHistoryId runs inside the caller's transaction, using the
        ' default connection string.
        Dim result As Integer = Update(b_contrfhistory, Nothing, transaction, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' The named connection string still matters here, because the full overload creates its
        ' Database from it even when a transaction is passed.
        Dim result As Integer = Update(b_contrfhistory, Nothing, transaction, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="criteria">Criteria for update.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal criteria As String) As Integer
        ' Criteria replaces the key filter and is placed verbatim after "where". Every row it
        ' matches gets the same values, and the entity's ConTrfHistoryId is then ignored.
        Dim result As Integer = Update(b_contrfhistory, criteria, Nothing, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="criteria">Criteria for update.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(b_contrfhistory, criteria, Nothing, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="criteria">Criteria for update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria-based update inside the caller's transaction; the connection is left open for
        ' the caller.
        Dim result As Integer = Update(b_contrfhistory, criteria, transaction, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Updates a record in the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="b_contrfhistory">b_ConTrfHistory to update.</param>
    ''' <param name="criteria">Criteria for update.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Function Update(ByVal b_contrfhistory As b_ConTrfHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        ' Same database choice as Insert: an empty name means the configured default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        ' The SET list is built column by column from properties that have a value (non-Nothing
        ' for Remarks). A partly filled entity therefore changes only those columns and leaves the
        ' rest of the row untouched.
        Dim sqlCommand As New StringBuilder()
        If (b_contrfhistory.ClientId.HasValue) Then
            ' A comma goes before every fragment except the first, and a non-empty builder shows
            ' that a fragment is already there. With only ToDate and IsLock set, the text becomes
            ' "ToDate = <param>, IsLock = <param>".
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ClientId = {0}", db.BuildParameterName("ClientId"))
        End If

        If (b_contrfhistory.ParentClientId.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ParentClientId = {0}", db.BuildParameterName("ParentClientId"))
        End If

        ' Inclusion depends only on HasValue. A DateTime.MinValue date is still included here and
        ' is turned into NULL when the parameters are added.
        If (b_contrfhistory.FromDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
        End If

        If (b_contrfhistory.ToDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
        End If

        If (b_contrfhistory.RelivingDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("RelivingDate = {0}", db.BuildParameterName("RelivingDate"))
        End If

        If (b_contrfhistory.Remarks IsNot Nothing) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If

        If (b_contrfhistory.JoiningDate.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("JoiningDate = {0}", db.BuildParameterName("JoiningDate"))
        End If

        If (b_contrfhistory.IsLock.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("IsLock = {0}", db.BuildParameterName("IsLock"))
        End If

        If (b_contrfhistory.CreatedOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If (b_contrfhistory.CreatedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        If (b_contrfhistory.LastModifyOn.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifyOn = {0}", db.BuildParameterName("LastModifyOn"))
        End If

        If (b_contrfhistory.LastModifiedBy.HasValue) Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        ' With no property set there is nothing to write, so 0 is returned without contacting the
        ' database. That is the same result as an update that matched no row.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Empty criteria filter on a ConTrfHistoryId placeholder whose parameter is added near the
        ' end. Non-empty criteria go in as raw SQL text, and no key parameter is added.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat("  where  ConTrfHistoryId = {0}", db.BuildParameterName("ConTrfHistoryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The statement prefix is added only after the SET list is complete, because the comma
        ' tests and the zero-column test above expect the builder to hold nothing but SET
        ' fragments.
        sqlCommand.Insert(0, "update b_ConTrfHistory set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Parameters are added under exactly the same conditions as the SET fragments above, so
        ' each placeholder has one matching parameter. Changing one condition without the other
        ' breaks the command.
        If (b_contrfhistory.ClientId.HasValue) Then
            ' Because a Nullable without a value means "leave unchanged", Int32.MinValue serves as
            ' the marker for "set to NULL". For example, ClientId = Int32.MinValue produces the
            ' ClientId fragment with a DBNull parameter.
            If (b_contrfhistory.ClientId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ClientId"), DbType.Int32, b_contrfhistory.ClientId)
            End If
        End If

        If (b_contrfhistory.ParentClientId.HasValue) Then
            If (b_contrfhistory.ParentClientId.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ParentClientId"), DbType.Int32, b_contrfhistory.ParentClientId)
            End If
        End If

        If (b_contrfhistory.FromDate.HasValue) Then
            ' DateTime.MinValue plays the same role for date columns: it includes the column and
            ' writes NULL, whereas a missing date leaves the column as it is.
            If (b_contrfhistory.FromDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("FromDate"), DbType.DateTime, b_contrfhistory.FromDate)
            End If
        End If

        If (b_contrfhistory.ToDate.HasValue) Then
            If (b_contrfhistory.ToDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ToDate"), DbType.DateTime, b_contrfhistory.ToDate)
            End If
        End If

        If (b_contrfhistory.RelivingDate.HasValue) Then
            If (b_contrfhistory.RelivingDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RelivingDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RelivingDate"), DbType.DateTime, b_contrfhistory.RelivingDate)
            End If
        End If

        ' Remarks has no NULL marker. Any non-Nothing string, including an empty one, is written
        ' as given, and Nothing leaves the column unchanged.
        If (b_contrfhistory.Remarks IsNot Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, b_contrfhistory.Remarks)
        End If

        If (b_contrfhistory.JoiningDate.HasValue) Then
            If (b_contrfhistory.JoiningDate.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("JoiningDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("JoiningDate"), DbType.DateTime, b_contrfhistory.JoiningDate)
            End If
        End If

        ' IsLock is written whenever it has a value; an update cannot set it back to NULL.
        If (b_contrfhistory.IsLock.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsLock"), DbType.Boolean, b_contrfhistory.IsLock)
        End If

        If (b_contrfhistory.CreatedOn.HasValue) Then
            If (b_contrfhistory.CreatedOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_contrfhistory.CreatedOn)
            End If
        End If

        ' CreatedBy uses the Int32.MinValue marker like the other integer columns.
        If (b_contrfhistory.CreatedBy.HasValue) Then
            If (b_contrfhistory.CreatedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_contrfhistory.CreatedBy)
            End If
        End If

        If (b_contrfhistory.LastModifyOn.HasValue) Then
            If (b_contrfhistory.LastModifyOn.Value = DateTime.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyOn"), DbType.DateTime, b_contrfhistory.LastModifyOn)
            End If
        End If

        If (b_contrfhistory.LastModifiedBy.HasValue) Then
            If (b_contrfhistory.LastModifiedBy.Value = Int32.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_contrfhistory.LastModifiedBy)
            End If
        End If

        ' The key parameter is added only on the key-filter path; with criteria, the SQL text has
        ' no ConTrfHistoryId placeholder to bind.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ConTrfHistoryId"), DbType.Int32, b_contrfhistory.ConTrfHistoryId)
        End If


        ' A successful ExecuteNonQuery always overwrites the -1. On failure, the exception
        ' propagates before the Return is reached.
        Dim returnValue As Integer = -1

        Try
            ' ExecuteNonQuery returns the row count reported by the server, which the caller
            ' receives as the update result.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw (ex)

        Finally
            ' Same ownership rule as Insert: close only the connection this call opened, never one
            ' belonging to a caller's transaction.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing) Then
                If (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

        Return (returnValue)

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes a record from the b_ConTrfHistory table by its primary key.
    ''' </summary>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal b_contrfhistory As b_ConTrfHistory) As Integer
        ' Deleting by key reads b_contrfhistory.ConTrfHistoryId, so the entity must not be Nothing
        ' on this path.
        Dim result As Integer = Delete(b_contrfhistory, Nothing, Nothing, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Deletes a record from the b_ConTrfHistory table by its primary key.
    ''' </summary>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction) As Integer
        ' The key-based delete runs inside the caller's transaction; the row is gone only when the
        ' caller commits.
        Dim result As Integer = Delete(b_contrfhistory, Nothing, transaction, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Deletes a record from the b_ConTrfHistory table by its primary key.
    ''' </summary>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal b_contrfhistory As b_ConTrfHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Delete(b_contrfhistory, Nothing, transaction, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Deletes records from the b_ConTrfHistory table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for delete.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        ' The criteria overloads pass Nothing for the entity, so criteria must be non-empty. With
        ' an empty string, the full overload takes the key path and reads the key from that
        ' Nothing entity.
        Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return result

    End Function

    ''' <summary>
    ''' Deletes records from the b_ConTrfHistory table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for delete.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Criteria with a named connection string; no transaction, so the connection is closed
        ' after the delete.
        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Deletes records from the b_ConTrfHistory table matching the criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for delete.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return result

    End Function


    ''' <summary>
    ''' Deletes records from the b_ConTrfHistory table by primary key or by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria for delete.</param>
    ''' <param name="transaction">A valid transaction object.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    ''' <returns>Returns the number of rows affected.</returns>
    Public Shared Function Delete(ByVal b_contrfhistory As b_ConTrfHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder()
        ' No row is deleted without a WHERE clause, because one of the two branches below always
        ' appends it.
        sqlCommand.AppendFormat("delete from b_ConTrfHistory")


        ' Empty criteria mean deletion by the ConTrfHistoryId parameter. Otherwise the criteria
        ' text is used verbatim and may match any number of rows.
        If (String.IsNullOrEmpty(criteria)) Then
            sqlCommand.AppendFormat(" where ConTrfHistoryId =  {0}", db.BuildParameterName("ConTrfHistoryId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The key parameter is bound only on the key path, matching the placeholder added above.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ConTrfHistoryId"), DbType.Int32, b_contrfhistory.ConTrfHistoryId)
        End If

        ' The -1 is replaced by the affected-row count on success and is not returned when
        ' execution throws.
        Dim returnValue As Integer = -1

        Try
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw (ex)

        Finally
            ' As in Insert and Update, a connection belonging to a caller's transaction is left
            ' open.
            If (transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing) Then
                If (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If

        End Try

        Return (returnValue)

    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Selects records from the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="criteria">Criteria for select.</param>
    ''' <param name="connectionStringName">ConnectionString Name.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ConTrfHistory)
        ' select * lets BuildList find each column by name. Criteria are appended verbatim after "
        ' where ", and empty criteria return every row in the table.
        Dim sqlCommand As String = "select * from b_ConTrfHistory"
        If (Not (String.IsNullOrEmpty(criteria))) Then
            sqlCommand += " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' Without a transaction, the reader returned by the Database object owns its
            ' connection, so closing the reader in Finally also releases the connection.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            ' BuildList reads the reader to the end before Finally runs, so the list is complete
            ' before the reader is closed.
            Return BuildList(dataReader)

        Catch ex As Exception
            Throw (ex)

        Finally
            ' dataReader stays Nothing when ExecuteReader throws, so this check avoids calling
            ' Close on Nothing.
            If dataReader IsNot Nothing Then
                If (Not dataReader.IsClosed) Then dataReader.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Selects all records from the b_ConTrfHistory table.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_ConTrfHistory)
        ' Empty criteria and an empty connection string name give every row from the default
        ' database.
        Dim b_contrfhistoryList As List(Of b_ConTrfHistory) = Retrieve(String.Empty, String.Empty)
        Return b_contrfhistoryList


    End Function

    ''' <summary>
    ''' Selects records from the b_ConTrfHistory table.
    ''' </summary>
    ''' <param name="criteria">Criteria for select.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ConTrfHistory)
        Dim b_contrfhistoryList As List(Of b_ConTrfHistory) = Retrieve(criteria, String.Empty)
        Return b_contrfhistoryList


    End Function

    ''' <summary>
    ''' The integer key is formatted into the criteria text; 42 yields "ConTrfHistoryId = 42". The
    ''' first list element is returned, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal contrfhistoryid As Int32, ByVal connectionStringName As String) As b_ConTrfHistory
        Dim b_contrfhistoryList As List(Of b_ConTrfHistory) = Retrieve(String.Format("ConTrfHistoryId = {0}", contrfhistoryid), connectionStringName)

        If b_contrfhistoryList.Count = 0 Then
            Return Nothing
        Else
            Return b_contrfhistoryList(0)
        End If

    End Function

    Public Shared Function RetrieveByKey(ByVal contrfhistoryid As Int32) As b_ConTrfHistory
        ' Looks the key up on the default connection string, with the same Nothing-when-absent
        ' result.
        Dim b_contrfhistoryData As b_ConTrfHistory = RetrieveByKey(contrfhistoryid, String.Empty)
        Return b_contrfhistoryData
    End Function


#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Builds one new entity per row and reads 13 columns by name, so the reader must contain each
    ''' of them or the indexer throws. A NULL column is skipped and the property keeps whatever
    ''' value the constructor gave it. An empty reader yields an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of b_ConTrfHistory)
        Dim b_contrfhistoryList As New List(Of b_ConTrfHistory)
        Dim b_contrfhistory As b_ConTrfHistory
        While dataReader.Read()
            b_contrfhistory = New b_ConTrfHistory()

            ' CType converts the boxed column value, so the column's runtime type must convert to
            ' the property type; for example, an int column fills the Int32 key.
            If Not IsDBNull(dataReader("ConTrfHistoryId")) Then b_contrfhistory.ConTrfHistoryId = CType(dataReader("ConTrfHistoryId"), Int32)
            If Not IsDBNull(dataReader("ClientId")) Then b_contrfhistory.ClientId = CType(dataReader("ClientId"), Int32)
            If Not IsDBNull(dataReader("ParentClientId")) Then b_contrfhistory.ParentClientId = CType(dataReader("ParentClientId"), Int32)
            If Not IsDBNull(dataReader("FromDate")) Then b_contrfhistory.FromDate = CType(dataReader("FromDate"), DateTime)
            If Not IsDBNull(dataReader("ToDate")) Then b_contrfhistory.ToDate = CType(dataReader("ToDate"), DateTime)
            If Not IsDBNull(dataReader("RelivingDate")) Then b_contrfhistory.RelivingDate = CType(dataReader("RelivingDate"), DateTime)
            If Not IsDBNull(dataReader("Remarks")) Then b_contrfhistory.Remarks = CType(dataReader("Remarks"), String)
            If Not IsDBNull(dataReader("JoiningDate")) Then b_contrfhistory.JoiningDate = CType(dataReader("JoiningDate"), DateTime)
            If Not IsDBNull(dataReader("IsLock")) Then b_contrfhistory.IsLock = CType(dataReader("IsLock"), Boolean)
            If Not IsDBNull(dataReader("CreatedOn")) Then b_contrfhistory.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("CreatedBy")) Then b_contrfhistory.CreatedBy = CType(dataReader("CreatedBy"), Int32)
            If Not IsDBNull(dataReader("LastModifyOn")) Then b_contrfhistory.LastModifyOn = CType(dataReader("LastModifyOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then b_contrfhistory.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
            b_contrfhistoryList.Add(b_contrfhistory)
        End While

        Return b_contrfhistoryList

    End Function


    ''' <summary>
    ''' Returns Nothing, not an empty list, for a table without rows, unlike BuildList. Every public
    ''' property of b_ConTrfHistory must have a column of the same name in the table.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ConTrfHistory)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim b_contrfhistoryList As List(Of b_ConTrfHistory) = New List(Of b_ConTrfHistory)
        Dim b_contrfhistory As b_ConTrfHistory = New b_ConTrfHistory()
        Dim row As DataRow
        ' Reflection over the properties happens once; the same PropertyInfo array is reused for
        ' every row.
        Dim propertyInfo() As PropertyInfo = b_contrfhistory.GetType().GetProperties()
        For i As Int32 = 0 To dt.Rows.Count - 1

            row = dt.Rows(i)
            b_contrfhistory = New b_ConTrfHistory()
            For Each info As PropertyInfo In propertyInfo
                ' row(info.Name) throws when the table has no column for a property. The non-null
                ' value is passed to SetValue without conversion, so its type must fit the
                ' property; a boxed Int32 fits a Nullable(Of Int32) property.
                If row(info.Name) Is DBNull.Value Then
                    ' Setting Nothing leaves a Nullable property without a value and sets a
                    ' non-nullable value-type property to its default.
                    info.SetValue(b_contrfhistory, Nothing, Nothing)
                Else
                    info.SetValue(b_contrfhistory, row(info.Name), Nothing)
                End If

            Next
            b_contrfhistoryList.Add(b_contrfhistory)

        Next
        b_contrfhistory = Nothing
        propertyInfo = Nothing

        Return b_contrfhistoryList

    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list. The column schema comes from the runtime type of the
    ''' first element and is then applied to every item.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_contrfhistoryList As List(Of b_ConTrfHistory)) As DataTable
        If b_contrfhistoryList.Count = 0 Then
            Return Nothing
        End If

        Dim propertyInfo() As PropertyInfo = b_contrfhistoryList(0).GetType().GetProperties()
        Dim dt As DataTable = New DataTable
        Dim i As Int32 = 0

        While i < propertyInfo.Length
            Dim info As PropertyInfo = propertyInfo(i)
            ' DataColumn does not accept Nullable types, so generic property types are unwrapped
            ' by their type name. "System.Nullable`1[System.Int32]" is cut from "[" to
            ' "[System.Int32]", the brackets are removed to give "System.Int32", and Type.GetType
            ' resolves it with throwOnError False and ignoreCase True.
            If info.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, are used directly as the column
                ' type.
                dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
            End If

            i = i + 1
        End While
        i = 0

        Dim b_contrfhistory As b_ConTrfHistory
        Dim row As DataRow
        While i < b_contrfhistoryList.Count
            b_contrfhistory = b_contrfhistoryList(i)
            row = dt.NewRow()
            ' Values are read through the same PropertyInfo array that defined the columns, so
            ' each property lands in its own column.
            For Each info As PropertyInfo In propertyInfo
                ' A Nullable property without a value boxes to Nothing, so both missing values and
                ' Nothing strings become DBNull in the row.
                If info.GetValue(b_contrfhistory, Nothing) Is Nothing Then
                    row(info.Name) = DBNull.Value
                Else
                    row(info.Name) = info.GetValue(b_contrfhistory, Nothing)
                End If

            Next
            ' The row is attached to the table only after every property has been copied into it.
            dt.Rows.Add(row)

            i = i + 1
        End While

        row = Nothing
        propertyInfo = Nothing

        Return dt
    End Function

#End Region

End Class
End Namespace
