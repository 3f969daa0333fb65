Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Maps b_PassBookPageSetup entities to rows of the b_PassBookPageSetup table with hand-built,
''' parameterised SQL for insert, update and delete, and reads them back with a plain select. The
''' short public overloads fill in defaults and forward to one full method per operation: no
''' transaction, the configured default connection name, key-based criteria, or a discarded
''' identity. Each full method picks a Database through DatabaseFactory, builds the SQL, adds
''' matching parameters, and runs the command either on its own or inside the caller's
''' DbTransaction. Reads go through BuildList, which fills entities from a DbDataReader by column
''' name. ToListOfObjects and ToDataTable convert between entity lists and DataTables by reflecting
''' over the entity's public properties.
''' </summary>
Public Class b_PassBookPageSetupDalc

#Region " ExecuteInsert "
    ''' <Summary>
    ''' ExecuteInsert
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <returns>void</returns>
    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup)
        ' Passing the literal 0 for the ByRef identity means the new key is written to a temporary
        ' and lost; use an overload that takes PassBookPageSetupId to get it back.
        Insert(b_passbookpagesetup, Nothing, String.Empty, 0)
    End Sub


    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal connectionStringName As String)
        Insert(b_passbookpagesetup, Nothing, connectionStringName, 0)
    End Sub


    ''' <Summary>
    ''' ExecuteInsert
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="PassBookPageSetupId">The Out parameter PassBookPageSetupId</param>
    ''' <returns>void</returns>
    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByRef PassBookPageSetupId As Integer)
        ' The caller's variable is passed ByRef down to the full Insert, so after the call it
        ' holds the identity value the database generated.
        Insert(b_passbookpagesetup, Nothing, String.Empty, PassBookPageSetupId)
    End Sub


    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal connectionStringName As String, ByRef PassBookPageSetupId As Integer)
        Insert(b_passbookpagesetup, Nothing, connectionStringName, PassBookPageSetupId)
    End Sub


    ''' <Summary>
    ''' ExecuteInsert
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="transaction">The transaction object to insert.</param>
    ''' <returns>void</returns>
    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction, ByRef PassBookPageSetupId As Integer)
        Insert(b_passbookpagesetup, transaction, String.Empty, PassBookPageSetupId)
    End Sub

    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' This overload and the one below also pass a literal 0, so the new key is not returned
        ' even though the insert runs inside the caller's transaction.
        Insert(b_passbookpagesetup, transaction, connectionStringName, 0)
    End Sub


    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction)
        Insert(b_passbookpagesetup, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Full insert used by every Insert overload. It inserts all eleven data columns and never
    ''' sends PassBookPageSetupId, then stores the identity produced by the insert in the ByRef
    ''' argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef PassBookPageSetupId As Integer)

        Dim db As Database
        ' Nothing or an empty name both select the name exposed by
        ' ConfigManager.ConnectionStringName; any other value must name a configured connection
        ' string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim objValue As Object

        Dim sqlCommand As New StringBuilder
        sqlCommand.Append("insert into b_PassBookPageSetup(")

        ' Column order here must match the order of the placeholders appended below, because
        ' VALUES pairs them by position, not by name.
        sqlCommand.Append("[PassBookFormatId], [TotalPages], [LinesPerPage], [IncrementLevel], [LineStartNumber], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [LastLineNumber], [space]")

        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, for example "@" on SQL Server, so the
        ' same names can be reused when the parameters are added.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("PassBookFormatId"))

        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TotalPages"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LinesPerPage"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("IncrementLevel"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LineStartNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastLineNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("space"))
        sqlCommand.Append(")")
        ' The trailing select runs in the same batch, so ExecuteScalar returns the identity
        ' created by this insert in this scope. CInt then converts that value, which SQL Server
        ' returns as a decimal, to Integer.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each nullable property without a value is sent as DBNull, so the column is stored as
        ' NULL rather than 0. When a value is present, it is sent unchanged, Int32.MinValue
        ' included.
        If b_passbookpagesetup.PassBookFormatId.HasValue Then
            objValue = b_passbookpagesetup.PassBookFormatId
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, objValue)

        If b_passbookpagesetup.TotalPages.HasValue Then
            objValue = b_passbookpagesetup.TotalPages
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("TotalPages"), DbType.Int32, objValue)

        If b_passbookpagesetup.LinesPerPage.HasValue Then
            objValue = b_passbookpagesetup.LinesPerPage
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LinesPerPage"), DbType.Int32, objValue)

        If b_passbookpagesetup.IncrementLevel.HasValue Then
            objValue = b_passbookpagesetup.IncrementLevel
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IncrementLevel"), DbType.Int32, objValue)

        If b_passbookpagesetup.LineStartNumber.HasValue Then
            objValue = b_passbookpagesetup.LineStartNumber
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LineStartNumber"), DbType.Int32, objValue)

        If b_passbookpagesetup.CreatedBy.HasValue Then
            objValue = b_passbookpagesetup.CreatedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

        ' DateTime.MinValue is treated like a missing date and stored as NULL. For example, a
        ' CreatedOn that was never assigned a real date but holds the default 01/01/0001 becomes
        ' NULL instead of a value the column may reject.
        If b_passbookpagesetup.CreatedOn.HasValue AndAlso b_passbookpagesetup.CreatedOn.Value <> DateTime.MinValue Then
            objValue = b_passbookpagesetup.CreatedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

        If b_passbookpagesetup.LastModifiedBy.HasValue Then
            objValue = b_passbookpagesetup.LastModifiedBy
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objValue)

        If b_passbookpagesetup.LastModifiedOn.HasValue AndAlso b_passbookpagesetup.LastModifiedOn.Value <> DateTime.MinValue Then
            objValue = b_passbookpagesetup.LastModifiedOn
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

        If b_passbookpagesetup.LastLineNumber.HasValue Then
            objValue = b_passbookpagesetup.LastLineNumber
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastLineNumber"), DbType.Int32, objValue)

        If b_passbookpagesetup.space.HasValue Then
            objValue = b_passbookpagesetup.space
        Else
            objValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("space"), DbType.Int32, objValue)

        ' With a transaction, the command runs on the transaction's connection and commits only
        ' when the caller commits; without one, the Database object supplies its own connection.
        Try
            If transaction Is Nothing Then
                PassBookPageSetupId = CInt(db.ExecuteScalar(dbCommand))
            Else
                PassBookPageSetupId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given; a transaction's
            ' connection belongs to the caller and must stay open for later commands and the
            ' commit.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region " ExecuteUpdate "
    ''' <Summary>
    ''' ExecuteUpdate
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <returns>int</returns>
    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup) As Integer
        ' Passing Nothing as criteria makes the full Update match the row by the entity's
        ' PassBookPageSetupId.
        Dim result As Integer = Update(b_passbookpagesetup, Nothing, Nothing, String.Empty)
        Return result
    End Function

    ''' <Summary>
    ''' ExecuteUpdate
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="transaction">The transaction object to update.</param>
    ''' <returns>int</returns>
    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Update(b_passbookpagesetup, Nothing, transaction, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(b_passbookpagesetup, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <Summary>
    ''' ExecuteUpdate
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="criteria">The Update Criteria string.</param>
    ''' <returns>int</returns>
    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal criteria As String) As Integer
        Dim result As Integer = Update(b_passbookpagesetup, criteria, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Dim result As Integer = Update(b_passbookpagesetup, criteria, Nothing, connectionStringName)
        Return result
    End Function

    ''' <Summary>
    ''' ExecuteUpdate
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="criteria">The Update Criteria string.</param>
    ''' <param name="transaction">The transaction object to update.</param>
    ''' <returns>int</returns>
    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Dim result As Integer = Update(b_passbookpagesetup, criteria, transaction, String.Empty)
        Return result
    End Function


    ''' <summary>
    ''' Full update used by every Update overload. It returns the number of affected rows, or 0
    ''' without contacting the database when the entity has no property set.
    ''' </summary>
    Public Shared Function Update(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer


        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand
        ' The SET list is built first without the "update ... set" prefix, so an empty builder
        ' means no column has been added yet; that is what the comma checks and the zero-column
        ' test below rely on.
        Dim sqlCommand As New StringBuilder
        If b_passbookpagesetup.PassBookFormatId.HasValue Then

            ' A comma is added only before the second and later assignments. For example, with
            ' TotalPages and space set, the builder reads "TotalPages = @TotalPages, space =
            ' @space" on SQL Server.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("PassBookFormatId = {0}", db.BuildParameterName("PassBookFormatId"))
        End If

        If b_passbookpagesetup.TotalPages.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("TotalPages = {0}", db.BuildParameterName("TotalPages"))
        End If

        If b_passbookpagesetup.LinesPerPage.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LinesPerPage = {0}", db.BuildParameterName("LinesPerPage"))
        End If

        If b_passbookpagesetup.IncrementLevel.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("IncrementLevel = {0}", db.BuildParameterName("IncrementLevel"))
        End If

        If b_passbookpagesetup.LineStartNumber.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LineStartNumber = {0}", db.BuildParameterName("LineStartNumber"))
        End If

        If b_passbookpagesetup.CreatedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Only properties that have a value are written; a property left as Nothing keeps its
        ' current value in the row, so a partially filled entity updates just those columns.
        If b_passbookpagesetup.CreatedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If b_passbookpagesetup.LastModifiedBy.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If b_passbookpagesetup.LastModifiedOn.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        If b_passbookpagesetup.LastLineNumber.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastLineNumber = {0}", db.BuildParameterName("LastLineNumber"))
        End If

        If b_passbookpagesetup.space.HasValue Then

            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("space = {0}", db.BuildParameterName("space"))
        End If

        ' No assignments means there is nothing to update, so 0 is returned just as if no row
        ' matched.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the update targets the single row whose key equals the entity's
        ' PassBookPageSetupId. Given criteria are appended as raw SQL, every row they match
        ' receives the same values, and the entity's key is ignored.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  PassBookPageSetupId = {0}", db.BuildParameterName("PassBookPageSetupId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at position 0 only after the SET list and the WHERE clause exist.
        ' With the example above this gives "update b_PassBookPageSetup set TotalPages =
        ' @TotalPages, space = @space  where PassBookPageSetupId = @PassBookPageSetupId".
        sqlCommand.Insert(0, "update b_PassBookPageSetup set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Parameters are added under the same HasValue conditions as the SET clauses, so every
        ' placeholder in the SQL gets exactly one parameter. Keep both passes in step when adding
        ' a column.
        If b_passbookpagesetup.PassBookFormatId.HasValue Then

            ' Int32.MinValue is read as a request to set the column to NULL, since a Nothing
            ' property is simply left out of the update. For example, space = Int32.MinValue
            ' yields "space = @space" with a DBNull parameter.
            If b_passbookpagesetup.PassBookFormatId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassBookFormatId"), DbType.Int32, b_passbookpagesetup.PassBookFormatId)
            End If

        End If

        If b_passbookpagesetup.TotalPages.HasValue Then

            If b_passbookpagesetup.TotalPages.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TotalPages"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TotalPages"), DbType.Int32, b_passbookpagesetup.TotalPages)
            End If

        End If

        If b_passbookpagesetup.LinesPerPage.HasValue Then

            If b_passbookpagesetup.LinesPerPage.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LinesPerPage"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LinesPerPage"), DbType.Int32, b_passbookpagesetup.LinesPerPage)
            End If

        End If

        If b_passbookpagesetup.IncrementLevel.HasValue Then

            If b_passbookpagesetup.IncrementLevel.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IncrementLevel"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("IncrementLevel"), DbType.Int32, b_passbookpagesetup.IncrementLevel)
            End If

        End If

        If b_passbookpagesetup.LineStartNumber.HasValue Then

            If b_passbookpagesetup.LineStartNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LineStartNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LineStartNumber"), DbType.Int32, b_passbookpagesetup.LineStartNumber)
            End If

        End If

        If b_passbookpagesetup.CreatedBy.HasValue Then

            If b_passbookpagesetup.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_passbookpagesetup.CreatedBy)
            End If

        End If

        If b_passbookpagesetup.CreatedOn.HasValue Then

            ' DateTime.MinValue plays the same role for the date columns: the date is included in
            ' the SET list but written as NULL.
            If b_passbookpagesetup.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_passbookpagesetup.CreatedOn)
            End If

        End If

        If b_passbookpagesetup.LastModifiedBy.HasValue Then

            If b_passbookpagesetup.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_passbookpagesetup.LastModifiedBy)
            End If

        End If

        If b_passbookpagesetup.LastModifiedOn.HasValue Then

            If b_passbookpagesetup.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_passbookpagesetup.LastModifiedOn)
            End If

        End If

        If b_passbookpagesetup.LastLineNumber.HasValue Then

            If b_passbookpagesetup.LastLineNumber.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastLineNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastLineNumber"), DbType.Int32, b_passbookpagesetup.LastLineNumber)
            End If

        End If

        If b_passbookpagesetup.space.HasValue Then

            If b_passbookpagesetup.space.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("space"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("space"), DbType.Int32, b_passbookpagesetup.space)
            End If

        End If

        ' The key parameter exists only when the key WHERE clause was built; with custom criteria
        ' no placeholder for it is in the SQL.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPageSetupId"), DbType.Int32, b_passbookpagesetup.PassBookPageSetupId)
        End If

        ' The transaction handling and connection closing below follow the same rules as in
        ' Insert.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region " ExecuteDelete "

    ''' <Summary>
    ''' ExecuteDelete
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <returns>int</returns>
    Public Shared Function Delete(ByVal b_passbookpagesetup As b_PassBookPageSetup) As Integer

        ' Without criteria the full Delete needs the entity, because it reads PassBookPageSetupId
        ' from it to match a single row.
        Dim result As Integer = Delete(b_passbookpagesetup, Nothing, Nothing, String.Empty)
        Return result
    End Function

    ''' <Summary>
    ''' ExecuteDelete
    ''' </Summary>
    ''' <param name="b_passbookpagesetup">The b_PassBookPageSetup entity object.</param>
    ''' <param name="transaction">The transaction object to delete.</param>
    ''' <returns>int</returns>
    Public Shared Function Delete(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction) As Integer

        Dim result As Integer = Delete(b_passbookpagesetup, Nothing, transaction, String.Empty)
        Return result
    End Function

    Public Shared Function Delete(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Delete(b_passbookpagesetup, Nothing, transaction, connectionStringName)
        Return result
    End Function

    ''' <Summary>
    ''' ExecuteDelete
    ''' </Summary>
    ''' <param name="criteria">The Delete criteria string</param>
    ''' <returns>int</returns>
    Public Shared Function Delete(ByVal criteria As String) As Integer

        ' The entity is passed as Nothing here; it is not read, because non-empty criteria replace
        ' the key match.
        Dim result As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
        Return result
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

        Dim result As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return result
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

        Dim result As Integer = Delete(Nothing, criteria, transaction, String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Full delete used by every Delete overload. It returns the number of rows removed, which is 0
    ''' when nothing matches.
    ''' </summary>
    Public Shared Function Delete(ByVal b_passbookpagesetup As b_PassBookPageSetup, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand


        Dim sqlCommand As New StringBuilder
        sqlCommand.AppendFormat("delete from b_PassBookPageSetup")

        ' Custom criteria are appended as raw SQL, so every matching row is removed; otherwise
        ' exactly the row with the entity's key is targeted.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where PassBookPageSetupId =  {0}", db.BuildParameterName("PassBookPageSetupId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The key parameter is bound only in the key case, matching the placeholder added above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("PassBookPageSetupId"), DbType.Int32, b_passbookpagesetup.PassBookPageSetupId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region " ExecuteRetrieve "


    ''' <summary>
    ''' Full read used by every Retrieve overload. It returns an empty list, not Nothing, when no
    ''' row matches.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_PassBookPageSetup)

        Dim sql As String = "select * from b_PassBookPageSetup"
        ' Nothing or empty criteria return the whole table. Otherwise the text is placed after
        ' WHERE unchanged, so it must be a complete SQL condition.
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is cast to DbDataReader so BuildList can use IsDBNull and the indexer by
            ' column name.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws; closing it also releases the
            ' connection the reader holds.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try

    End Function

    Public Shared Function Retrieve() As List(Of b_PassBookPageSetup)

        Dim result As List(Of b_PassBookPageSetup) = Retrieve(String.Empty, String.Empty)
        Return result
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_PassBookPageSetup)

        Dim result As List(Of b_PassBookPageSetup) = Retrieve(criteria, String.Empty)
        Return result
    End Function

    ''' <Summary>
    ''' GetByKey
    ''' </Summary>
    ''' <returns>b_PassBookPageSetup entity.</returns>
    Public Shared Function RetrieveByKey(ByVal passbookpagesetupid As Integer, ByVal connectionStringName As String) As b_PassBookPageSetup
        ' The integer key is formatted straight into the criteria, for example 42 gives
        ' "PassBookPageSetupId = 42". Retrieve then returns at most one row for a unique key.
        Dim results As List(Of b_PassBookPageSetup) = Retrieve(String.Format("PassBookPageSetupId = {0}", passbookpagesetupid), connectionStringName)

        ' No matching row gives Nothing; otherwise the first row in the returned list is used.
        If results.Count = 0 Then
            Return Nothing
        Else
            Return results(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal passbookpagesetupid As Integer) As b_PassBookPageSetup
        Dim result As b_PassBookPageSetup = RetrieveByKey(passbookpagesetupid, String.Empty)
        Return result
    End Function


    ''' <summary>
    ''' Builds one entity per row in reader order. It reads each column by name, so the select must
    ''' return every column used below; select * satisfies this while the table keeps them.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_PassBookPageSetup)
        Dim List As New List(Of b_PassBookPageSetup)
        Dim b_passbookpagesetup As b_PassBookPageSetup
        While dataReader.Read()
            b_passbookpagesetup = New b_PassBookPageSetup()


            ' A NULL column is skipped, so the property keeps the default of a new entity. The
            ' CType conversions assume the columns are int or datetime.
            If Not IsDBNull(dataReader("PassBookPageSetupId")) Then
                b_passbookpagesetup.PassBookPageSetupId = CType(dataReader("PassBookPageSetupId"), Integer)
            End If


            If Not IsDBNull(dataReader("PassBookFormatId")) Then
                b_passbookpagesetup.PassBookFormatId = CType(dataReader("PassBookFormatId"), Integer)
            End If


            If Not IsDBNull(dataReader("TotalPages")) Then
                b_passbookpagesetup.TotalPages = CType(dataReader("TotalPages"), Integer)
            End If


            If Not IsDBNull(dataReader("LinesPerPage")) Then
                b_passbookpagesetup.LinesPerPage = CType(dataReader("LinesPerPage"), Integer)
            End If


            If Not IsDBNull(dataReader("IncrementLevel")) Then
                b_passbookpagesetup.IncrementLevel = CType(dataReader("IncrementLevel"), Integer)
            End If


            If Not IsDBNull(dataReader("LineStartNumber")) Then
                b_passbookpagesetup.LineStartNumber = CType(dataReader("LineStartNumber"), Integer)
            End If


            If Not IsDBNull(dataReader("CreatedBy")) Then
                b_passbookpagesetup.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If


            If Not IsDBNull(dataReader("CreatedOn")) Then
                b_passbookpagesetup.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If


            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                b_passbookpagesetup.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If


            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                b_passbookpagesetup.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If


            If Not IsDBNull(dataReader("LastLineNumber")) Then
                b_passbookpagesetup.LastLineNumber = CType(dataReader("LastLineNumber"), Integer)
            End If


            If Not IsDBNull(dataReader("space")) Then
                b_passbookpagesetup.space = CType(dataReader("space"), Integer)
            End If


            List.Add(b_passbookpagesetup)
        End While

        Return List
    End Function

    ''' <summary>
    ''' Converts rows back to entities by matching each public property of b_PassBookPageSetup to a
    ''' column of the same name.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_PassBookPageSetup)
        ' An empty table yields Nothing rather than an empty list, so callers must test for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim infoT As New List(Of b_PassBookPageSetup)()
        Dim dr As DataRow


        ' A throwaway instance is created only to obtain the property list once; the array is
        ' reused for every row.
        Dim b_passbookpagesetup As b_PassBookPageSetup = New b_PassBookPageSetup()
        Dim properties As PropertyInfo() = b_passbookpagesetup.[GetType]().GetProperties()


        For i As Integer = 0 To dt.Rows.Count - 1 Step 1
            dr = dt.Rows(i)

            b_passbookpagesetup = New b_PassBookPageSetup()
            For Each info As PropertyInfo In properties
                ' Every property needs a column with its name in the table, or the row indexer
                ' throws. DBNull is mapped to Nothing, so nullable properties become empty.
                If dr(info.Name) Is DBNull.Value Then

                    info.SetValue(b_passbookpagesetup, Nothing, Nothing)
                Else
                    ' The raw cell value is assigned with no conversion, so each column's type
                    ' must already be assignable to the property's type, for example Int32 to
                    ' Nullable(Of Integer).
                    info.SetValue(b_passbookpagesetup, dr(info.Name), Nothing)
                End If

            Next
            infoT.Add(b_passbookpagesetup)
        Next
        b_passbookpagesetup = Nothing
        properties = Nothing
        Return infoT
    End Function


    ''' <summary>
    ''' Convert List Of b_PassBookPageSetup entity object to a DataTable
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_passbookpagesetupList As List(Of b_PassBookPageSetup)) As DataTable

        ' An empty list yields Nothing rather than an empty table; the column schema is taken from
        ' the first item.
        If b_passbookpagesetupList.Count = 0 Then
            Return Nothing
        End If
        ' Properties come from the first item's runtime type, and the same array is used for every
        ' item in the list.
        Dim properties As PropertyInfo() = b_passbookpagesetupList.Item(0).GetType().GetProperties()

        Dim table As New DataTable()
        For i As Integer = 0 To properties.Length - 1 Step 1
            Dim [property] As PropertyInfo = properties(i)
            ' DataColumn cannot hold a Nullable type, so generic properties are given their type
            ' argument as the column type instead.
            If [property].PropertyType.IsGenericType Then
                ' The type name is cut at its first "[" and the brackets are removed. For example,
                ' "System.Nullable`1[System.Int32]" becomes "System.Int32". Type.GetType then
                ' resolves it without throwing and ignoring case.
                table.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
        Next
        Dim row As DataRow

        For i As Integer = 0 To b_passbookpagesetupList.Count - 1 Step 1
            Dim entity As b_PassBookPageSetup = b_passbookpagesetupList.Item(i)
            row = table.NewRow()
            For Each [property] As PropertyInfo In properties
                ' Properties that return Nothing, such as an empty Nullable(Of Integer), are
                ' stored as DBNull so the row accepts them.
                If [property].GetValue(entity, Nothing) Is Nothing Then
                    row([property].Name) = DBNull.Value

                Else
                    row([property].Name) = [property].GetValue(entity, Nothing)
                End If
            Next
            table.Rows.Add(row)
        Next
        row = Nothing
        properties = Nothing
        Return table
    End Function

#End Region

End Class

End Namespace
