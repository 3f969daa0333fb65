Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Text

Namespace DataAccessLayer
''' <summary>
''' Static data-access class for the b_CustomizedReportCommandParameters table. Each public
''' operation gets a Database for the named connection string, or for
''' ConfigManager.ConnectionStringName when the name is Nothing or empty. It then builds SQL text
''' with provider-specific parameter names and runs it either on its own connection or inside a
''' DbTransaction the caller supplies. Retrieve paths map reader rows to model objects through
''' BuildList. ToListOfObjects and ToDataTable convert between lists and DataTables by reflection
''' over the model's public properties.
''' </summary>
Public Class b_CustomizedReportCommandParametersDalc

#Region "Insert "

    ''' <summary>
    ''' Uses the default connection and no transaction. The literal 0 given for the ByRef id
    ''' receives the new key only as a temporary, so the key is discarded; use an overload with an
    ''' Integer variable to read it.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters)
        Insert(b_customizedreportcommandparameters, Nothing, String.Empty, 0)
    End Sub
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal connectionStringName As String)
        Insert(b_customizedreportcommandparameters, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Same as the plain insert, but the generated identity value is written back into the caller's
    ''' variable.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByRef CustomizedReportCommandParameterId As Integer)
        Insert(b_customizedreportcommandparameters, Nothing, String.Empty, CustomizedReportCommandParameterId)
    End Sub
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal connectionStringName As String, ByRef CustomizedReportCommandParameterId As Integer)
        Insert(b_customizedreportcommandparameters, Nothing, connectionStringName, CustomizedReportCommandParameterId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the insert commits or rolls back with the rest of
    ''' that unit of work; an empty connection string name selects the default database.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction, ByRef CustomizedReportCommandParameterId As Integer)
        Insert(b_customizedreportcommandparameters, transaction, String.Empty, CustomizedReportCommandParameterId)
    End Sub

    ''' <summary>
    ''' Transaction-bound insert on a named connection; the generated key goes to a temporary and is
    ''' lost.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(b_customizedreportcommandparameters, transaction, connectionStringName, 0)
    End Sub
    ''' <summary>
    ''' Transaction-bound insert on the default connection; the generated key is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction)
        Insert(b_customizedreportcommandparameters, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Core insert that every other Insert overload delegates to. It builds one parameterized
    ''' INSERT naming all seven data columns, followed by a SELECT in the same batch, so the single
    ''' ExecuteScalar round trip returns the identity value created by this insert. CInt converts
    ''' that value, which arrives as a decimal, into the ByRef id.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CustomizedReportCommandParameterId As Integer)

        Dim db As Database

        ' A Nothing or empty name falls back to the configured default name, so callers can pass
        ' String.Empty to mean "default".
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim val As Object
        Dim str As New Text.StringBuilder()

        str.Append("insert into b_CustomizedReportCommandParameters(")

        ' The column order here must match the order of the placeholders appended below, because
        ' values bind by position in the VALUES list.
        str.Append("[CustomizedReportId], [Name], [Size], [Caption], [Type], [CustRptSessionObjId], [IsOptional]")

        str.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix (for example "@" on SQL Server).
        ' Placeholder text therefore matches the names given to AddInParameter, and SQL text and
        ' parameters must use the same base names.
        str.AppendFormat("{0}", db.BuildParameterName("CustomizedReportId"))
        str.AppendFormat(", {0}", db.BuildParameterName("Name"))
        str.AppendFormat(", {0}", db.BuildParameterName("Size"))
        str.AppendFormat(", {0}", db.BuildParameterName("Caption"))
        str.AppendFormat(", {0}", db.BuildParameterName("Type"))
        str.AppendFormat(", {0}", db.BuildParameterName("CustRptSessionObjId"))
        str.AppendFormat(", {0}", db.BuildParameterName("IsOptional"))
        str.Append(")")
        ' scope_identity() returns the identity generated in the current scope, so identity values
        ' produced by triggers on other tables do not leak into the returned id.
        str.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(str.ToString())

        ' Unlike Update, Insert always sends every column: a Nullable without a value becomes
        ' DBNull.Value, so an unset property stores NULL instead of being left out of the
        ' statement.
        If (b_customizedreportcommandparameters.CustomizedReportId.HasValue) Then
            val = b_customizedreportcommandparameters.CustomizedReportId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, val)

        ' Only Nothing maps to NULL; an empty string is stored as an empty string.
        If (Not b_customizedreportcommandparameters.Name Is Nothing) Then
            val = b_customizedreportcommandparameters.Name
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, val)

        If (b_customizedreportcommandparameters.Size.HasValue) Then
            val = b_customizedreportcommandparameters.Size
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Size"), DbType.Int32, val)

        If (Not b_customizedreportcommandparameters.Caption Is Nothing) Then
            val = b_customizedreportcommandparameters.Caption
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, val)

        If (Not b_customizedreportcommandparameters.Type Is Nothing) Then
            val = b_customizedreportcommandparameters.Type
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, val)

        If (b_customizedreportcommandparameters.CustRptSessionObjId.HasValue) Then
            val = b_customizedreportcommandparameters.CustRptSessionObjId
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CustRptSessionObjId"), DbType.Int32, val)

        ' IsOptional has no value → NULL in the new row; True or False is stored as a bit value.
        If (b_customizedreportcommandparameters.IsOptional.HasValue) Then
            val = b_customizedreportcommandparameters.IsOptional
        Else
            val = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsOptional"), DbType.Boolean, val)

        Try

            ' Without a transaction, ExecuteScalar opens and closes its own connection. With one,
            ' the command runs on the transaction's connection and the caller remains responsible
            ' for commit or rollback.
            If (transaction Is Nothing) Then
                CustomizedReportCommandParameterId = CInt(db.ExecuteScalar(dbCommand))
            Else
                CustomizedReportCommandParameterId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the command's connection only when this method owns it, that is, with no
            ' transaction. A transaction's connection is left open because the caller still needs
            ' it for later commands and the commit.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update "

    ''' <summary>
    ''' Updates the row whose CustomizedReportCommandParameterId matches the object's key, on the
    ''' default connection, writing only the properties that hold a value.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters) As Integer
        Return Update(b_customizedreportcommandparameters, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction) As Integer
        Return Update(b_customizedreportcommandparameters, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_customizedreportcommandparameters, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' criteria is appended verbatim after "where" in place of the key match, so one call can write
    ''' the same values to many rows; any values inside it must already be written as SQL literals.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal criteria As String) As Integer
        Return Update(b_customizedreportcommandparameters, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_customizedreportcommandparameters, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_customizedreportcommandparameters, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Core update that every Update overload delegates to; it returns the number of rows affected.
    ''' A property without a value (Nothing string or empty Nullable) is left out of the SET list,
    ''' so that column keeps its stored value. Setting only the properties you want changed is the
    ''' intended way to do a partial update.
    ''' </summary>
    Public Shared Function Update(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database

        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim count As Integer
        Dim str As New Text.StringBuilder()

        ' A comma is added only when the SET list already has text, so the first assignment has
        ' none. Example: only Name and Size set gives "Name = @Name, Size = @Size".
        If (b_customizedreportcommandparameters.CustomizedReportId.HasValue) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("CustomizedReportId = {0}", db.BuildParameterName("CustomizedReportId"))
        End If
        If (Not b_customizedreportcommandparameters.Name Is Nothing) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If (b_customizedreportcommandparameters.Size.HasValue) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("Size = {0}", db.BuildParameterName("Size"))
        End If
        If (Not b_customizedreportcommandparameters.Caption Is Nothing) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("Caption = {0}", db.BuildParameterName("Caption"))
        End If
        If (Not b_customizedreportcommandparameters.Type Is Nothing) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("Type = {0}", db.BuildParameterName("Type"))
        End If
        If (b_customizedreportcommandparameters.CustRptSessionObjId.HasValue) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("CustRptSessionObjId = {0}", db.BuildParameterName("CustRptSessionObjId"))
        End If
        If (b_customizedreportcommandparameters.IsOptional.HasValue) Then
            If (Not String.IsNullOrEmpty(str.ToString())) Then
                str.Append(", ")
            End If
            str.AppendFormat("IsOptional = {0}", db.BuildParameterName("IsOptional"))
        End If

        ' With no property set there is nothing to write, so 0 is returned without running any
        ' command.
        If str.Length = 0 Then
            Return 0
        End If

        ' With no criteria the row is chosen by the object's own key, which must hold the id of an
        ' existing row; otherwise the count is 0.
        If (String.IsNullOrEmpty(criteria)) Then
            str.AppendFormat("  where  CustomizedReportCommandParameterId = {0}", db.BuildParameterName("CustomizedReportCommandParameterId"))
        Else
            str.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set" prefix is inserted at position 0 only after the emptiness check,
        ' because that check needs the SET list alone.
        str.Insert(0, "update b_CustomizedReportCommandParameters set ")
        dbCommand = db.GetSqlStringCommand(str.ToString())

        ' Integer.MinValue acts as a marker meaning "set this column to NULL": an empty Nullable
        ' already means "leave unchanged", so this is the only way here to clear
        ' CustomizedReportId. Example: CustomizedReportId = Integer.MinValue sends
        ' "CustomizedReportId = @CustomizedReportId" with DBNull.Value.
        If (b_customizedreportcommandparameters.CustomizedReportId.HasValue) Then
            If (b_customizedreportcommandparameters.CustomizedReportId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportId"), DbType.Int32, b_customizedreportcommandparameters.CustomizedReportId)
            End If
        End If
        ' String columns have no NULL marker: Nothing skips the column entirely, and an empty
        ' string writes an empty string.
        If (Not b_customizedreportcommandparameters.Name Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, b_customizedreportcommandparameters.Name)
        End If
        ' The same Integer.MinValue rule applies to Size; any other value, including 0 or
        ' negatives, is written as given.
        If (b_customizedreportcommandparameters.Size.HasValue) Then
            If (b_customizedreportcommandparameters.Size.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Size"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Size"), DbType.Int32, b_customizedreportcommandparameters.Size)
            End If
        End If
        If (Not b_customizedreportcommandparameters.Caption Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Caption"), DbType.String, b_customizedreportcommandparameters.Caption)
        End If
        If (Not b_customizedreportcommandparameters.Type Is Nothing) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Type"), DbType.String, b_customizedreportcommandparameters.Type)
        End If
        ' The same Integer.MinValue rule clears CustRptSessionObjId to NULL.
        If (b_customizedreportcommandparameters.CustRptSessionObjId.HasValue) Then
            If (b_customizedreportcommandparameters.CustRptSessionObjId.Value = Integer.MinValue) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustRptSessionObjId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CustRptSessionObjId"), DbType.Int32, b_customizedreportcommandparameters.CustRptSessionObjId)
            End If
        End If
        ' IsOptional can only be set to True or False here; an empty value leaves the column
        ' unchanged.
        If (b_customizedreportcommandparameters.IsOptional.HasValue) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsOptional"), DbType.Boolean, b_customizedreportcommandparameters.IsOptional)
        End If
        ' Parameters are added under exactly the conditions that added the matching SET and WHERE
        ' text, so every placeholder has one parameter and none is extra.
        If (String.IsNullOrEmpty(criteria)) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportCommandParameterId"), DbType.Int32, b_customizedreportcommandparameters.CustomizedReportCommandParameterId)
        End If

        Try
            ' ExecuteNonQuery returns the affected row count; with a criteria this can be more
            ' than 1.
            If (transaction Is Nothing) Then
                count = db.ExecuteNonQuery(dbCommand)
            Else
                count = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no transaction owns it.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
        Return count
    End Function
#End Region

#Region "Delete "

    ''' <summary>
    ''' Deletes the single row whose key equals the object's CustomizedReportCommandParameterId,
    ''' using the default connection.
    ''' </summary>
    Public Shared Function Delete(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters) As Integer
        Return Delete(b_customizedreportcommandparameters, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_customizedreportcommandparameters, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_customizedreportcommandparameters, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching criteria. Pass a non-empty criteria: an empty one makes the core
    ''' method delete by an object's key, and no object is given here.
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
    ''' Core delete that every Delete overload delegates to; it returns the number of rows removed,
    ''' 0 when nothing matched. The statement always carries a WHERE clause: either the key match or
    ''' the caller's criteria text.
    ''' </summary>
    Public Shared Function Delete(ByVal b_customizedreportcommandparameters As b_CustomizedReportCommandParameters, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim count As Integer
        Dim str As New Text.StringBuilder()

        str.AppendFormat("delete from b_CustomizedReportCommandParameters")
        If (String.IsNullOrEmpty(criteria)) Then
            ' Key-based delete reads the key from the object, so the object is required when
            ' criteria is empty.
            str.AppendFormat(" where CustomizedReportCommandParameterId =  {0}", db.BuildParameterName("CustomizedReportCommandParameterId"))
        Else
            str.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(str.ToString())
        ' The key parameter is added only when the key placeholder was written into the SQL text.
        If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CustomizedReportCommandParameterId"), DbType.Int32, b_customizedreportcommandparameters.CustomizedReportCommandParameterId)
        End If

        Try
            If (transaction Is Nothing) Then
                count = db.ExecuteNonQuery(dbCommand)
            Else
                count = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method opened it, not when it runs inside
            ' the caller's transaction.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

        Return count
    End Function
#End Region

#Region "Retrieve "

    ''' <summary>
    ''' Runs "select *" with an optional WHERE built from criteria; Nothing or empty criteria
    ''' returns every row. Rows come back in whatever order the database produces, since no ORDER BY
    ''' is added.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_CustomizedReportCommandParameters)

        Dim sql As String = "select * from b_CustomizedReportCommandParameters"

        If Not String.IsNullOrEmpty(criteria) Then
            sql += " where " & criteria
        End If
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing

        Try
            ' ExecuteReader returns an IDataReader, and the cast supplies the DbDataReader that
            ' BuildList takes.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            ' The Return sits inside Try, so BuildList reads every row before the Finally block
            ' closes the reader.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws partway through, so an error does
            ' not leave it open.
            If Not dataReader Is Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of b_CustomizedReportCommandParameters)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_CustomizedReportCommandParameters)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Formats the integer key into a criteria string and reuses Retrieve. The first row is
    ''' returned, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal customizedreportcommandparameterid As Integer, ByVal connectionStringName As String) As b_CustomizedReportCommandParameters

        Dim objList As List(Of b_CustomizedReportCommandParameters) = Retrieve(String.Format("CustomizedReportCommandParameterId = {0}", customizedreportcommandparameterid), connectionStringName)

        ' A missing key yields Nothing rather than an exception, so callers must test the result.
        If (objList.Count = 0) Then
            Return Nothing
        End If

        Return objList(0)
    End Function


    Public Shared Function RetrieveByKey(ByVal customizedreportcommandparameterid As Integer) As b_CustomizedReportCommandParameters
        Return RetrieveByKey(customizedreportcommandparameterid, String.Empty)
    End Function


#End Region

#Region "Private "

    ''' <summary>
    ''' Builds one model object per reader row, in reader order. Columns are read by name, so the
    ''' column order of "select *" does not matter, but every name used here must exist in the
    ''' result. A NULL column leaves the property at its default of Nothing. DirectCast needs exact
    ''' CLR types (int column → Integer, bit → Boolean, text → String); any other column type raises
    ''' InvalidCastException.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_CustomizedReportCommandParameters)
        Dim b_customizedreportcommandparametersList As New List(Of b_CustomizedReportCommandParameters)
        Dim b_customizedreportcommandparameters As b_CustomizedReportCommandParameters
        While dataReader.Read()
            b_customizedreportcommandparameters = New b_CustomizedReportCommandParameters()
            If Not IsDBNull(dataReader("CustomizedReportCommandParameterId")) Then b_customizedreportcommandparameters.CustomizedReportCommandParameterId = DirectCast(dataReader("CustomizedReportCommandParameterId"), Integer)
            If Not IsDBNull(dataReader("CustomizedReportId")) Then b_customizedreportcommandparameters.CustomizedReportId = DirectCast(dataReader("CustomizedReportId"), Integer)
            If Not IsDBNull(dataReader("Name")) Then b_customizedreportcommandparameters.Name = DirectCast(dataReader("Name"), String)
            If Not IsDBNull(dataReader("Size")) Then b_customizedreportcommandparameters.Size = DirectCast(dataReader("Size"), Integer)
            If Not IsDBNull(dataReader("Caption")) Then b_customizedreportcommandparameters.Caption = DirectCast(dataReader("Caption"), String)
            If Not IsDBNull(dataReader("Type")) Then b_customizedreportcommandparameters.Type = DirectCast(dataReader("Type"), String)
            If Not IsDBNull(dataReader("CustRptSessionObjId")) Then b_customizedreportcommandparameters.CustRptSessionObjId = DirectCast(dataReader("CustRptSessionObjId"), Integer)
            If Not IsDBNull(dataReader("IsOptional")) Then b_customizedreportcommandparameters.IsOptional = DirectCast(dataReader("IsOptional"), Boolean)
            b_customizedreportcommandparametersList.Add(b_customizedreportcommandparameters)
        End While

        Return b_customizedreportcommandparametersList

    End Function

    ''' <summary>
    '''  This method creates a list of  b_CustomizedReportCommandParameters from datatable.
    ''' </summary>
    ''' <param name="dt">Instance of DataTable contains data to create list of  b_CustomizedReportCommandParameters.</param>
    ''' <returns>List of b_CustomizedReportCommandParameters</returns>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_CustomizedReportCommandParameters)

        ' An empty table returns Nothing rather than an empty list. Every public property of the
        ' model must have a column of the same name in dt, or the row lookup throws. Values are
        ' assigned as stored, so column types must be assignable to the property types.
        If dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim b_customizedreportcommandparametersList As New List(Of b_CustomizedReportCommandParameters)
            ' This first instance only provides the property list; each row gets a fresh object
            ' below.
            Dim b_customizedreportcommandparameters As New b_CustomizedReportCommandParameters
            Dim dr As DataRow
            ' The property list is read once and reused for every row.
            Dim properties As  System.Reflection.PropertyInfo() = b_customizedreportcommandparameters.GetType().GetProperties()

            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                b_customizedreportcommandparameters = New b_CustomizedReportCommandParameters()

                For Each pi As System.Reflection.PropertyInfo In properties
                    ' DBNull becomes Nothing, which leaves a Nullable property without a value and
                    ' a String property Nothing.
                    If dr( pi.Name) Is DBNull.Value Then
                         pi.SetValue( b_customizedreportcommandparameters, Nothing, Nothing)
                    Else
                         pi.SetValue( b_customizedreportcommandparameters, dr( pi.Name), Nothing)
                    End If
                Next
                b_customizedreportcommandparametersList.Add(b_customizedreportcommandparameters)
            Next
            b_customizedreportcommandparameters = Nothing
            properties = Nothing
            Return b_customizedreportcommandparametersList
        End If

    End Function

    ''' <summary>
    ''' This method create datatable from list of  b_CustomizedReportCommandParameters.
    ''' </summary>
    ''' <param name="b_customizedreportcommandparametersList">List contains  b_CustomizedReportCommandParameters.</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ToDataTable(ByVal b_customizedreportcommandparametersList As List(Of b_CustomizedReportCommandParameters)) As DataTable

        ' An empty list returns Nothing rather than an empty table. Columns are taken from the
        ' public properties of the first item's runtime type, one column per property with the
        ' same name.
        If b_customizedreportcommandparametersList.Count = 0 Then
            Return Nothing
        Else
            Dim b_customizedreportcommandparameters As b_CustomizedReportCommandParameters
            Dim dr As DataRow
            Dim dt As DataTable
            Dim properties As System.Reflection.PropertyInfo() = b_customizedreportcommandparametersList(0).GetType().GetProperties()

            dt = New DataTable()

            For z As Integer = 0 To properties.Length - 1
                Dim pi As System.Reflection.PropertyInfo = properties(z)
                ' DataColumn cannot take a Nullable(Of T) type, so the inner type name is cut out
                ' of the type's string form. For example, "System.Nullable`1[System.Int32]" gives
                ' "[System.Int32]" from the "[" onward, and removing the brackets leaves
                ' "System.Int32". Type.GetType then resolves that name without throwing and
                ' ignoring case.
                If pi.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("["c)).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
                End If
            Next

            For i As Integer = 0 To b_customizedreportcommandparametersList.Count - 1
                b_customizedreportcommandparameters =  b_customizedreportcommandparametersList(i)
                dr = dt.NewRow()
                For Each pi As System.Reflection.PropertyInfo In properties
                    ' A Nothing value, from an unset Nullable or a Nothing string, is stored as
                    ' DBNull.Value so the row accepts it.
                    If pi.GetValue( b_customizedreportcommandparameters, Nothing) Is Nothing Then
                        dr( pi.Name) = DBNull.Value
                    Else
                        dr( pi.Name) = pi.GetValue( b_customizedreportcommandparameters, Nothing)
                    End If
                Next
                ' Rows are added in list order, so row i of the table matches item i of the list.
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            properties = Nothing
            Return dt
        End If

    End Function

#End Region

End Class
End Namespace
