Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Namespace DataAccessLayer
''' <summary>
''' Shared data-access helpers for the x_ClearingLot table. Each group of Insert, Update, Delete and
''' Retrieve overloads fills in defaults and forwards to one full method, which picks the database,
''' builds parameterized SQL and runs it, either on its own or inside a caller's transaction.
''' </summary>
Public Class x_ClearingLotDalc


#Region "Insertion Code"
    ''' <summary>
    ''' Overloads that take no ClearingLotId still pass a local variable to the full Insert; the
    ''' generated key is written into that variable and then dropped. An empty connection string
    ''' name makes the full Insert fall back to the configured default.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot)
        Dim ClearingLotId As Integer = 0
        Insert(x_clearinglot, Nothing, String.Empty, ClearingLotId)
    End Sub


    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal connectionStringName As String)
        Dim ClearingLotId As Integer = 0
        Insert(x_clearinglot, Nothing, connectionStringName, ClearingLotId)
    End Sub


    ''' <summary>
    ''' ClearingLotId is ByRef: after the call it holds the key the database generated for the new
    ''' row.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByRef ClearingLotId As Integer)
        Insert(x_clearinglot, Nothing, String.Empty, ClearingLotId)
    End Sub


    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal connectionStringName As String, ByRef ClearingLotId As Integer)
        Insert(x_clearinglot, Nothing, connectionStringName, ClearingLotId)
    End Sub


    ''' <summary>
    ''' Passing Nothing as the transaction gives the same behaviour as the non-transactional
    ''' overloads.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction, ByRef ClearingLotId As Integer)
        Insert(x_clearinglot, transaction, String.Empty, ClearingLotId)
    End Sub


    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
        Dim ClearingLotId As Integer = 0
        Insert(x_clearinglot, transaction, connectionStringName, ClearingLotId)
    End Sub


    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction)
        Dim ClearingLotId As Integer = 0
        Insert(x_clearinglot, transaction, String.Empty, ClearingLotId)
    End Sub


    ''' <summary>
    ''' Builds one INSERT for the eight data columns, binds each model value as a typed parameter,
    ''' and returns the new row's key through ClearingLotId. With a transaction, the command runs on
    ''' that transaction's connection.
    ''' </summary>
    Public Overloads Shared Sub Insert(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String, ByRef ClearingLotId As Integer)
        Dim db As Database
        ' A null or empty name selects ConfigManager.ConnectionStringName, so callers only name a
        ' connection when they need a non-default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New Text.StringBuilder
        sqlCommand.Append("insert into x_ClearingLot(")

        ' ClearingLotId is not inserted because the database generates it and scope_identity reads
        ' it back. This column list and the placeholders below must stay in the same order,
        ' because values bind by position in the VALUES list.
        sqlCommand.Append("[LotCreationdate], [LotCreditDate], [ClearingType], [EnteredBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")
        ' BuildParameterName adds the provider's prefix, so with SQL Server the text becomes
        ' "values( @LotCreationdate, @LotCreditDate, ...". The same names are used again when the
        ' parameters are added.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("LotCreationdate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LotCreditDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ClearingType"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending "select scope_identity()" to the same batch makes ExecuteScalar return the
        ' identity value created by this INSERT in this scope, not one made by another session.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        Dim val As Object
        ' A date that has no value, or equals DateTime.MinValue, is stored as NULL. MinValue
        ' therefore acts as a "no date" marker and never reaches the column.
        If x_clearinglot.LotCreationdate.HasValue AndAlso x_clearinglot.LotCreationdate.Value <> DateTime.MinValue Then val = x_clearinglot.LotCreationdate Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LotCreationdate"), DbType.DateTime, val)
        If x_clearinglot.LotCreditDate.HasValue AndAlso x_clearinglot.LotCreditDate.Value <> DateTime.MinValue Then val = x_clearinglot.LotCreditDate Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, val)
        ' Integer fields are only checked with HasValue here. Integer.MinValue is inserted as a
        ' real number, while Update turns it into NULL.
        If x_clearinglot.ClearingType.HasValue Then val = x_clearinglot.ClearingType Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("ClearingType"), DbType.Int32, val)
        If x_clearinglot.EnteredBy.HasValue Then val = x_clearinglot.EnteredBy Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, val)
        If x_clearinglot.CreatedBy.HasValue Then val = x_clearinglot.CreatedBy Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, val)
        If x_clearinglot.CreatedOn.HasValue AndAlso x_clearinglot.CreatedOn.Value <> DateTime.MinValue Then val = x_clearinglot.CreatedOn Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, val)
        If x_clearinglot.LastModifiedBy.HasValue Then val = x_clearinglot.LastModifiedBy Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, val)
        If x_clearinglot.LastModifiedOn.HasValue AndAlso x_clearinglot.LastModifiedOn.Value <> DateTime.MinValue Then val = x_clearinglot.LastModifiedOn Else val = DBNull.Value
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, val)

        Try
            If transaction Is Nothing Then
                ' scope_identity comes back as a numeric value, not an Integer, so CInt converts
                ' it. A key larger than Integer.MaxValue would fail in this conversion.
                ClearingLotId = CInt(db.ExecuteScalar(dbCommand))
            Else
                ClearingLotId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection must stay open for the caller's later commands and for the commit or
            ' rollback.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub
#End Region


#Region "Update Code"
    ''' <summary>
    ''' Update overloads with no criteria update the single row whose ClearingLotId matches the
    ''' model; Nothing for the transaction runs the command on its own.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot) As Integer
        Return Update(x_clearinglot, Nothing, Nothing, String.Empty)
    End Function


    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(x_clearinglot, Nothing, transaction, String.Empty)
    End Function

    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_clearinglot, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the given text becomes the whole WHERE clause, so one call can change many
    ''' rows and the model's ClearingLotId is ignored.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal criteria As String) As Integer
        Return Update(x_clearinglot, criteria, Nothing, String.Empty)
    End Function


    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_clearinglot, criteria, Nothing, connectionStringName)
    End Function


    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Update(x_clearinglot, criteria, transaction, String.Empty)
    End Function


    ''' <summary>
    ''' Builds a partial UPDATE. Only properties that have a value are written, so a property left
    ''' empty keeps its current column value. Returns the number of rows affected, or 0 when there
    ''' is nothing to set.
    ''' </summary>
    Public Overloads Shared Function Update(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New Text.StringBuilder

        ' Example: if only ClearingType and LastModifiedOn are set, the statement becomes "update
        ' x_ClearingLot set ClearingType = @ClearingType, LastModifiedOn = @LastModifiedOn  where
        ' ClearingLotId = @ClearingLotId".
        If x_clearinglot.LotCreationdate.HasValue Then
            ' A comma goes in front of every assignment except the first one, which is found by
            ' the builder still being empty.
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LotCreationdate = {0}", db.BuildParameterName("LotCreationdate"))
        End If
        If x_clearinglot.LotCreditDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LotCreditDate = {0}", db.BuildParameterName("LotCreditDate"))
        End If
        If x_clearinglot.ClearingType.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("ClearingType = {0}", db.BuildParameterName("ClearingType"))
        End If
        If x_clearinglot.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_clearinglot.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_clearinglot.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_clearinglot.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_clearinglot.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' If no property has a value, the method returns 0 without opening a connection, because
        ' "update ... set where" would not be valid SQL.
        If sqlCommand.Length = 0 Then Return 0

        ' Without criteria the row is matched by key through a parameter. With criteria the text
        ' is used as given, so any values in it must be written into the text itself.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  ClearingLotId = {0}", db.BuildParameterName("ClearingLotId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted last so that the empty-builder checks above only
        ' see the assignments.
        sqlCommand.Insert(0, "update x_ClearingLot set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Each parameter is added under the same HasValue test that added its placeholder.
        ' Changing one test without the other leaves a placeholder with no value, or an extra
        ' parameter.
        If x_clearinglot.LotCreationdate.HasValue Then
            ' DateTime.MinValue is turned into NULL, so setting a date to MinValue clears that
            ' column.
            If x_clearinglot.LotCreationdate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LotCreationdate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LotCreationdate"), DbType.DateTime, x_clearinglot.LotCreationdate)
            End If
        End If
        If x_clearinglot.LotCreditDate.HasValue Then
            If x_clearinglot.LotCreditDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LotCreditDate"), DbType.DateTime, x_clearinglot.LotCreditDate)
            End If
        End If
        If x_clearinglot.ClearingType.HasValue Then
            ' For integer columns, Integer.MinValue is the marker that writes NULL. This is the
            ' only way to clear such a column through Update, since an empty value is skipped.
            If x_clearinglot.ClearingType.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("ClearingType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("ClearingType"), DbType.Int32, x_clearinglot.ClearingType)
            End If
        End If
        If x_clearinglot.EnteredBy.HasValue Then
            If x_clearinglot.EnteredBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_clearinglot.EnteredBy)
            End If
        End If
        If x_clearinglot.CreatedBy.HasValue Then
            If x_clearinglot.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_clearinglot.CreatedBy)
            End If
        End If
        If x_clearinglot.CreatedOn.HasValue Then
            If x_clearinglot.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_clearinglot.CreatedOn)
            End If
        End If
        If x_clearinglot.LastModifiedBy.HasValue Then
            If x_clearinglot.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_clearinglot.LastModifiedBy)
            End If
        End If
        If x_clearinglot.LastModifiedOn.HasValue Then
            If x_clearinglot.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_clearinglot.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only when no criteria were given, matching the WHERE clause
        ' chosen earlier.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ClearingLotId"), DbType.Int32, x_clearinglot.ClearingLotId)
        End If
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the UPDATE changed, so 0 means no row
                ' matched.
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region
#Region "Delete Code"
    ''' <summary>
    ''' Delete overloads that take a model delete by its ClearingLotId; those that take criteria
    ''' pass Nothing for the model.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot) As Integer
        Return Delete(x_clearinglot, Nothing, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(x_clearinglot, Nothing, transaction, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_clearinglot, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' The criteria text becomes the WHERE clause as given, so it can delete any number of rows.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Deletes by key when criteria is empty, otherwise by the criteria text, and returns the
    ''' number of rows removed.
    ''' </summary>
    Public Overloads Shared Function Delete(ByVal x_clearinglot As Pelravia.Bank.Model.x_ClearingLot, ByVal criteria As String, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New Text.StringBuilder
        sqlCommand.AppendFormat("delete from x_ClearingLot")
        ' With empty criteria the model must not be Nothing, because its ClearingLotId supplies
        ' the key parameter.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where ClearingLotId =  {0}", db.BuildParameterName("ClearingLotId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' Same test as the WHERE choice above, so the key parameter exists exactly when its
        ' placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ClearingLotId"), DbType.Int32, x_clearinglot.ClearingLotId)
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
            ' As in Insert, the connection is closed only outside a transaction, which leaves a
            ' caller's transaction usable.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region
#Region "Retreive Code"
    ''' <summary>
    ''' Runs "select * from x_ClearingLot", adding the criteria as a raw WHERE clause when one is
    ''' given. Returns every matching row as a model, or an empty list when none match.
    ''' </summary>
    Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.x_ClearingLot)
        Dim sql As String = "select * from x_ClearingLot"
        ' Criteria must be SQL text without the word "where", for example "ClearingType = 2".
        If Not String.IsNullOrEmpty(criteria) Then sql = sql & " where " & criteria
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader comes from Enterprise Library and is read fully by BuildList before this
            ' method returns.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader here also runs after a failure in BuildList, so the reader's
            ' connection is not left open.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
    End Function


    Public Overloads Shared Function Retrieve() As List(Of Pelravia.Bank.Model.x_ClearingLot)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.x_ClearingLot)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the key into the criteria, e.g. 42 gives "ClearingLotId = 42". Returns Nothing when
    ''' no row matches and the first row if several do.
    ''' </summary>
    Public Overloads Shared Function RetrieveByKey(ByVal clearinglotid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.x_ClearingLot
        Dim list As List(Of Pelravia.Bank.Model.x_ClearingLot) = Retrieve(String.Format("ClearingLotId = {0}", clearinglotid), connectionStringName)
        If list.Count = 0 Then
            Return Nothing
        End If
        Return list(0)
    End Function
    Public Overloads Shared Function RetrieveByKey(ByVal clearinglotid As Integer) As Pelravia.Bank.Model.x_ClearingLot
        Return RetrieveByKey(clearinglotid, String.Empty)
    End Function
#Region "Private Methods"
    ''' <summary>
    ''' Turns each row of the reader into a new model object and reads the columns by name. The
    ''' result must therefore contain every column named below, and its order does not matter.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.x_ClearingLot)
        Dim x_clearinglotList As New List(Of Pelravia.Bank.Model.x_ClearingLot)
        Dim x_clearinglot As Pelravia.Bank.Model.x_ClearingLot
        While dataReader.Read()
            x_clearinglot = New Pelravia.Bank.Model.x_ClearingLot()
            ' A NULL column is skipped, which leaves that property as the new object set it. The
            ' CType conversions expect the column types to match: int columns to Integer and
            ' datetime columns to DateTime.
            If Not IsDBNull(dataReader("ClearingLotId")) Then x_clearinglot.ClearingLotId = CType(dataReader("ClearingLotId"), Integer)
            If Not IsDBNull(dataReader("LotCreationdate")) Then x_clearinglot.LotCreationdate = CType(dataReader("LotCreationdate"), DateTime)
            If Not IsDBNull(dataReader("LotCreditDate")) Then x_clearinglot.LotCreditDate = CType(dataReader("LotCreditDate"), DateTime)
            If Not IsDBNull(dataReader("ClearingType")) Then x_clearinglot.ClearingType = CType(dataReader("ClearingType"), Integer)
            If Not IsDBNull(dataReader("EnteredBy")) Then x_clearinglot.EnteredBy = CType(dataReader("EnteredBy"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then x_clearinglot.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then x_clearinglot.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then x_clearinglot.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then x_clearinglot.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

            x_clearinglotList.Add(x_clearinglot)
        End While
        Return x_clearinglotList
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Copies each DataTable row into a new model by reflection over all public properties of the
    ''' model. Returns Nothing, not an empty list, for a table with no rows.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.x_ClearingLot)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim x_clearinglotList As New List(Of Pelravia.Bank.Model.x_ClearingLot)
        Dim x_clearinglot As New Pelravia.Bank.Model.x_ClearingLot()
        ' The property list is read once from a throwaway instance and then reused for every row.
        Dim propertyInfo() As PropertyInfo = x_clearinglot.[GetType]().GetProperties()
        Dim dr As DataRow
        For i As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            x_clearinglot = New Pelravia.Bank.Model.x_ClearingLot
            For Each pi As PropertyInfo In propertyInfo
                ' Every property name must be a column of the table, or dr(pi.Name) throws. DBNull
                ' becomes Nothing, and any other value is assigned as it is, so column types must
                ' match property types.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(x_clearinglot, Nothing, Nothing)
                Else
                    pi.SetValue(x_clearinglot, dr(pi.Name), Nothing)
                End If
            Next
            x_clearinglotList.Add(x_clearinglot)
        Next
        x_clearinglot = Nothing
        propertyInfo = Nothing
        Return x_clearinglotList
    End Function
    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per model. Returns
    ''' Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_clearinglotList As List(Of Pelravia.Bank.Model.x_ClearingLot)) As DataTable
        If x_clearinglotList.Count = 0 Then Return Nothing
        ' Columns come from the first element's runtime type, so the list is expected to hold
        ' objects of that one type.
        Dim propertyInfo() As PropertyInfo = x_clearinglotList(0).GetType().GetProperties()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim loopFrom As Integer = 0
        While loopFrom < propertyInfo.Length
            Dim pi As PropertyInfo = propertyInfo(loopFrom)
            ' For generic property types the column uses the type argument. For example, Nullable
            ' of Integer prints as "System.Nullable`1[System.Int32]"; the text from "[" with the
            ' brackets removed is "System.Int32", which Type.GetType resolves without throwing and
            ' ignoring case.
            If pi.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            loopFrom += 1
        End While
        loopFrom = 0
        Do While loopFrom < x_clearinglotList.Count
            Dim x_clearinglot As Pelravia.Bank.Model.x_ClearingLot = x_clearinglotList(loopFrom)
            dr = dt.NewRow()
            For Each pi As PropertyInfo In propertyInfo
                ' A property whose value is Nothing is stored as DBNull, because DataRow cells
                ' hold DBNull rather than Nothing for missing values.
                If pi.GetValue(x_clearinglot, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(x_clearinglot, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            loopFrom += 1
        Loop
        dr = Nothing
        propertyInfo = Nothing
        Return dt
    End Function
End Class
End Namespace
