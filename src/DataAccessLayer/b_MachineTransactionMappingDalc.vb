#Region "Namespaces"
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Data.Common
#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Static data-access helpers that map b_MachineTransactionMapping objects to rows of the
    ''' b_MachineTransactionMapping table. Each public overload forwards to one full worker per
    ''' operation, passing Nothing for a missing transaction, String.Empty for a missing connection
    ''' name, and Nothing for missing criteria. Every worker resolves its Database the same way,
    ''' builds parameterised SQL text with StringBuilder, and closes the command's connection itself
    ''' only when no caller transaction was supplied.
    ''' </summary>
    Public Class b_MachineTransactionMappingDalc

#Region "Insert"

        ''' <summary>
        ''' Uses the configured default connection, no transaction, and a throwaway Decimal, so the
        ''' generated identity is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping)
            Insert(b_machinetransactionmapping, Nothing, String.Empty, New Decimal)
        End Sub

        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal connectionStringName As String)
            Insert(b_machinetransactionmapping, Nothing, connectionStringName, New Decimal)
        End Sub

        ''' <summary>
        ''' MachineTransactionMappingId is passed ByRef down to the worker, which sets it to the
        ''' identity of the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByRef MachineTransactionMappingId As Decimal)
            Insert(b_machinetransactionmapping, Nothing, String.Empty, MachineTransactionMappingId)
        End Sub

        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal connectionStringName As String, ByRef MachineTransactionMappingId As Decimal)
            Insert(b_machinetransactionmapping, Nothing, connectionStringName, MachineTransactionMappingId)
        End Sub

        ''' <summary>
        ''' An empty connection name still makes the worker create its Database from
        ''' ConfigManager.ConnectionStringName; the transaction decides only which ExecuteScalar
        ''' overload runs.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction, ByRef MachineTransactionMappingId As Decimal)
            Insert(b_machinetransactionmapping, transaction, String.Empty, MachineTransactionMappingId)
        End Sub

        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Insert(b_machinetransactionmapping, transaction, connectionStringName, New Decimal)
        End Sub

        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction)
            Insert(b_machinetransactionmapping, transaction, String.Empty, New Decimal)
        End Sub

        ''' <summary>
        ''' Full insert worker. It writes all eight data columns, never MachineTransactionMappingId,
        ''' and reads the new key back through the trailing select scope_identity() in the same
        ''' batch. A property that is Nothing becomes DBNull, so inserted rows can hold NULL for any
        ''' of the eight columns.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef MachineTransactionMappingId As Decimal)
            Dim db As Database
            ' Nothing and "" both count as unset here, so each falls back to the application's
            ' configured connection string name.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim cmdText As New StringBuilder
            Dim obj As Object

            ' The column list and the values list must stay in the same order. Each placeholder
            ' comes from BuildParameterName, so the text matches the names used by AddInParameter
            ' below (for example @OrgelementId on a SQL Server database).
            cmdText.Append("insert into b_MachineTransactionMapping(")
            cmdText.Append("[OrgelementId], [MacAddress], [IsCashierTerminal], [IsTellerTerminal], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
            cmdText.Append(") values( ")
            cmdText.AppendFormat("{0}", db.BuildParameterName("OrgelementId"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("MacAddress"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("IsCashierTerminal"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("IsTellerTerminal"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
            cmdText.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            cmdText.Append(")")
            ' scope_identity() returns the identity generated in the current scope, so identities
            ' created by triggers on other tables are not returned. ExecuteScalar reads this
            ' single value as the result.
            cmdText.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(cmdText.ToString())

            ' Nullable properties are mapped one at a time: Nothing becomes DBNull.Value, and any
            ' other value is passed through with the DbType that matches its column.
            If b_machinetransactionmapping.OrgelementId Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.OrgelementId
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgelementId"), DbType.Decimal, obj)
            If b_machinetransactionmapping.MacAddress Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.MacAddress
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MacAddress"), DbType.String, obj)
            If b_machinetransactionmapping.IsCashierTerminal Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.IsCashierTerminal
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsCashierTerminal"), DbType.Boolean, obj)
            If b_machinetransactionmapping.IsTellerTerminal Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.IsTellerTerminal
            End If
            db.AddInParameter(cmd, db.BuildParameterName("IsTellerTerminal"), DbType.Boolean, obj)
            If b_machinetransactionmapping.CreatedBy Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.CreatedBy
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)
            ' For the two date columns, DateTime.MinValue is also stored as NULL. OrElse matters
            ' here, because .Value would throw on an empty Nullable. So CreatedOn =
            ' DateTime.MinValue inserts NULL, the same as CreatedOn = Nothing.
            If b_machinetransactionmapping.CreatedOn Is Nothing OrElse b_machinetransactionmapping.CreatedOn.Value = DateTime.MinValue Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.CreatedOn
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)
            If b_machinetransactionmapping.LastModifyBy Is Nothing Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.LastModifyBy
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, obj)
            If b_machinetransactionmapping.LastModifiedOn Is Nothing OrElse b_machinetransactionmapping.LastModifiedOn.Value = DateTime.MinValue Then
                obj = DBNull.Value
            Else
                obj = b_machinetransactionmapping.LastModifiedOn
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

            Try

                ' With no transaction the Database opens and manages its own connection. With a
                ' transaction the command joins that transaction's connection, which the caller
                ' owns.
                If transaction Is Nothing Then
                    ' ExecuteScalar returns Object and it is converted implicitly to Decimal. A
                    ' scope_identity() of 42 comes back as a numeric 42 and is stored as 42D.
                    MachineTransactionMappingId = db.ExecuteScalar(cmd)
                Else
                    MachineTransactionMappingId = db.ExecuteScalar(cmd, transaction)
                End If

            Catch ex As Exception
                ' The exception is rethrown with Throw ex, so callers still receive the original
                ' exception object.
                Throw ex
            Finally
                ' The connection is closed only outside a transaction. Closing it during a
                ' caller's transaction would break the commands that follow in that transaction.
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update"

        ''' <summary>
        ''' Updates by primary key: criteria is Nothing, so the worker matches on the object's
        ''' MachineTransactionMappingId.
        ''' </summary>
        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping) As Integer
            Return Update(b_machinetransactionmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction) As Integer
            Return Update(b_machinetransactionmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_machinetransactionmapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the text replaces the key match in the WHERE clause, and the object's
        ''' MachineTransactionMappingId is not used.
        ''' </summary>
        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal criteria As String) As Integer
            Return Update(b_machinetransactionmapping, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_machinetransactionmapping, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_machinetransactionmapping, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Full update worker. It writes only the properties that are not Nothing, so Nothing means
        ''' "leave this column unchanged". To set OrgelementId, CreatedBy, CreatedOn, LastModifyBy
        ''' or LastModifiedOn to NULL, the caller sets Decimal.MinValue, Int32.MinValue or
        ''' DateTime.MinValue. MacAddress and the two Boolean flags have no such marker, so this
        ''' method cannot set them to NULL. The result is ExecuteNonQuery's affected-row count.
        ''' </summary>
        Public Shared Function Update(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim cmdText As New StringBuilder

            ' Each block adds ", " only when something is already in the builder, so the SET list
            ' has no leading comma whatever subset of properties is set.
            If b_machinetransactionmapping.OrgelementId IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("OrgelementId = {0}", db.BuildParameterName("OrgelementId"))
            End If
            If b_machinetransactionmapping.MacAddress IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("MacAddress = {0}", db.BuildParameterName("MacAddress"))
            End If
            If b_machinetransactionmapping.IsCashierTerminal IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("IsCashierTerminal = {0}", db.BuildParameterName("IsCashierTerminal"))
            End If
            If b_machinetransactionmapping.IsTellerTerminal IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("IsTellerTerminal = {0}", db.BuildParameterName("IsTellerTerminal"))
            End If
            If b_machinetransactionmapping.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, this test checks only for Nothing. A DateTime.MinValue still adds the
            ' column here, and is turned into DBNull when the parameter is added below.
            If b_machinetransactionmapping.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If b_machinetransactionmapping.LastModifyBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
            End If
            If b_machinetransactionmapping.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(cmdText.ToString) Then
                    cmdText.Append(", ")
                End If
                cmdText.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' When every property is Nothing there is nothing to SET. The method returns 0 without
            ' creating a command or touching the database.
            If cmdText.Length = 0 Then
                Return 0
            End If

            ' Worked example: OrgelementId = 5, LastModifiedOn = DateTime.MinValue, everything
            ' else Nothing, and no criteria. The result is "update b_MachineTransactionMapping set
            ' OrgelementId = @OrgelementId, LastModifiedOn = @LastModifiedOn  where
            ' MachineTransactionMappingId = @MachineTransactionMappingId", and the LastModifiedOn
            ' parameter is DBNull.
            If (String.IsNullOrEmpty(criteria)) Then
                cmdText.AppendFormat("  where  MachineTransactionMappingId = {0}", db.BuildParameterName("MachineTransactionMappingId"))
            Else
                ' The criteria string is placed after WHERE exactly as given. Any values inside it
                ' are part of the SQL text, not parameters.
                cmdText.AppendFormat(" where {0}", criteria)
            End If
            ' The "update ... set " prefix is inserted at position 0 only after the emptiness
            ' check above, so that check measures the SET list alone.
            cmdText.Insert(0, "update b_MachineTransactionMapping set ")

            cmd = db.GetSqlStringCommand(cmdText.ToString)
            ' Parameters are added under the same conditions that added each column to the SET
            ' list, so every placeholder in the text gets exactly one parameter.
            If b_machinetransactionmapping.OrgelementId IsNot Nothing Then
                ' Decimal.MinValue acts as the "store NULL" marker for OrgelementId. Any other
                ' value, including zero, is written as it is.
                If b_machinetransactionmapping.OrgelementId = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OrgelementId"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OrgelementId"), DbType.Decimal, b_machinetransactionmapping.OrgelementId)
                End If
            End If
            If b_machinetransactionmapping.MacAddress IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("MacAddress"), DbType.String, b_machinetransactionmapping.MacAddress)
            End If
            If b_machinetransactionmapping.IsCashierTerminal IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsCashierTerminal"), DbType.Boolean, b_machinetransactionmapping.IsCashierTerminal)
            End If
            If b_machinetransactionmapping.IsTellerTerminal IsNot Nothing Then
                db.AddInParameter(cmd, db.BuildParameterName("IsTellerTerminal"), DbType.Boolean, b_machinetransactionmapping.IsTellerTerminal)
            End If
            If b_machinetransactionmapping.CreatedBy IsNot Nothing Then
                If b_machinetransactionmapping.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_machinetransactionmapping.CreatedBy)
                End If
            End If
            If b_machinetransactionmapping.CreatedOn IsNot Nothing Then
                If b_machinetransactionmapping.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_machinetransactionmapping.CreatedOn)
                End If
            End If
            If b_machinetransactionmapping.LastModifyBy IsNot Nothing Then
                If b_machinetransactionmapping.LastModifyBy = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_machinetransactionmapping.LastModifyBy)
                End If
            End If
            If b_machinetransactionmapping.LastModifiedOn IsNot Nothing Then
                If b_machinetransactionmapping.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_machinetransactionmapping.LastModifiedOn)
                End If
            End If
            ' The key parameter is added only on the key path. With criteria, the text has no
            ' @MachineTransactionMappingId placeholder to bind.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(cmd, db.BuildParameterName("MachineTransactionMappingId"), DbType.Decimal, b_machinetransactionmapping.MachineTransactionMappingId)
            End If

            Try
                Dim affectedRows As Integer
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(cmd)
                Else
                    affectedRows = db.ExecuteNonQuery(cmd, transaction)
                End If
                Return affectedRows
            Catch ex As Exception
                Throw ex
            Finally
                ' The same ownership rule as Insert applies: a caller's transaction keeps its
                ' connection open.
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' Deletes the single row whose key equals the object's MachineTransactionMappingId. The
        ''' object must not be Nothing on this path, because the worker reads its key.
        ''' </summary>
        Public Shared Function Delete(ByVal b_machinetransactionmapping As b_MachineTransactionMapping) As Integer
            Return Delete(b_machinetransactionmapping, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_machinetransactionmapping, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_machinetransactionmapping, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' Criteria-only overloads pass Nothing as the object. The worker never touches the object
        ''' when criteria is non-empty, so this is allowed.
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
        ''' Full delete worker. An empty or Nothing criteria deletes by the object's key; otherwise
        ''' every row matching the criteria text is deleted. It returns the number of rows removed,
        ''' which can be 0 when nothing matches.
        ''' </summary>
        Public Shared Function Delete(ByVal b_machinetransactionmapping As b_MachineTransactionMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim cmdText As New StringBuilder

            cmdText.AppendFormat("delete from b_MachineTransactionMapping")
            ' If criteria is empty and the object is Nothing, reading MachineTransactionMappingId
            ' below throws a NullReferenceException before any SQL runs.
            If (String.IsNullOrEmpty(criteria)) Then
                cmdText.AppendFormat(" where MachineTransactionMappingId =  {0}", db.BuildParameterName("MachineTransactionMappingId"))
            Else
                ' Criteria goes into the statement verbatim. A criteria of "1=1" would match every
                ' row in the table.
                cmdText.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(cmdText.ToString())
            ' This test must match the text branch above, so that the key parameter exists exactly
            ' when its placeholder does.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(cmd, db.BuildParameterName("MachineTransactionMappingId"), DbType.Decimal, b_machinetransactionmapping.MachineTransactionMappingId)
            End If

            Try
                Dim affectedRows As Integer
                If transaction Is Nothing Then
                    affectedRows = db.ExecuteNonQuery(cmd)
                Else
                    affectedRows = db.ExecuteNonQuery(cmd, transaction)
                End If
                Return affectedRows
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only outside a caller's transaction, as in Insert and
                ' Update.
                If transaction Is Nothing Then
                    If (cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve"

        ''' <summary>
        ''' Reads rows with select *, filtered by the optional criteria text, and turns each row
        ''' into an object through BuildList. An empty or Nothing criteria returns the whole table,
        ''' and no matching rows gives an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_MachineTransactionMapping)
            Dim cmdText As String = "select * from b_MachineTransactionMapping"

            If Not String.IsNullOrEmpty(criteria) Then
                cmdText += " where " + criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' ExecuteReader with CommandType.Text runs the unparameterised text and returns an
                ' open reader.
                dataReader = db.ExecuteReader(CommandType.Text, cmdText)

                ' BuildList reads the reader to the end before the Return completes. Only after
                ' that does Finally close the reader, so the returned list never depends on an
                ' open reader.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is Nothing when ExecuteReader itself threw, so it is checked before
                ' IsClosed is read.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of b_MachineTransactionMapping)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_MachineTransactionMapping)
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Builds the criteria "MachineTransactionMappingId = n" with String.Format and reuses
        ''' Retrieve. For example, key 42 becomes "MachineTransactionMappingId = 42".
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal machinetransactionmappingid As Decimal, ByVal connectionStringName As String) As b_MachineTransactionMapping
            Dim b_machinetransactionmappingList As List(Of b_MachineTransactionMapping)

            b_machinetransactionmappingList = Retrieve(String.Format("MachineTransactionMappingId = {0}", machinetransactionmappingid), connectionStringName)

            ' A missing key returns Nothing rather than throwing, so callers must test the result.
            If b_machinetransactionmappingList.Count = 0 Then
                Return Nothing
            End If

            ' Only the first row is returned. If the criteria ever matched several rows, the rest
            ' would be dropped.
            Return b_machinetransactionmappingList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal machinetransactionmappingid As Decimal) As b_MachineTransactionMapping
            Return RetrieveByKey(machinetransactionmappingid, String.Empty)
        End Function

        ''' <summary>
        ''' Maps each reader row to a new object by column name. A column that is DBNull leaves its
        ''' property as a freshly constructed object has it. A column name missing from the result
        ''' set makes the indexer throw.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_MachineTransactionMapping)
            Dim b_machinetransactionmappingList As New List(Of b_MachineTransactionMapping)
            Dim b_machinetransactionmapping As b_MachineTransactionMapping

            While dataReader.Read()
                b_machinetransactionmapping = New b_MachineTransactionMapping
                ' The values are boxed Objects from the reader and are converted implicitly to
                ' each property's type, for example a numeric column to the Decimal key.
                If Not IsDBNull(dataReader("MachineTransactionMappingId")) Then b_machinetransactionmapping.MachineTransactionMappingId = dataReader("MachineTransactionMappingId")
                If Not IsDBNull(dataReader("OrgelementId")) Then b_machinetransactionmapping.OrgelementId = dataReader("OrgelementId")
                If Not IsDBNull(dataReader("MacAddress")) Then b_machinetransactionmapping.MacAddress = dataReader("MacAddress")
                If Not IsDBNull(dataReader("IsCashierTerminal")) Then b_machinetransactionmapping.IsCashierTerminal = dataReader("IsCashierTerminal")
                If Not IsDBNull(dataReader("IsTellerTerminal")) Then b_machinetransactionmapping.IsTellerTerminal = dataReader("IsTellerTerminal")
                If Not IsDBNull(dataReader("CreatedBy")) Then b_machinetransactionmapping.CreatedBy = dataReader("CreatedBy")
                If Not IsDBNull(dataReader("CreatedOn")) Then b_machinetransactionmapping.CreatedOn = dataReader("CreatedOn")
                If Not IsDBNull(dataReader("LastModifyBy")) Then b_machinetransactionmapping.LastModifyBy = dataReader("LastModifyBy")
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_machinetransactionmapping.LastModifiedOn = dataReader("LastModifiedOn")
                b_machinetransactionmappingList.Add(b_machinetransactionmapping)
            End While

            Return b_machinetransactionmappingList
        End Function

#End Region

#Region "Business Function"

        ''' <summary>
        ''' Copies a DataTable into objects by reflection. Each public property is read from the
        ''' column with the same name, so every property needs a matching column or row(info.Name)
        ''' throws. An empty table returns Nothing, not an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_MachineTransactionMapping)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim colTemp As List(Of b_MachineTransactionMapping) = New List(Of b_MachineTransactionMapping)
            Dim row As DataRow

            Dim oTemp As New b_MachineTransactionMapping
            ' The property list is read once from a sample instance and reused for every row, so
            ' reflection runs once per call rather than once per row.
            Dim infos As PropertyInfo() = oTemp.GetType().GetProperties()
            Dim counter As Integer

            For counter = 0 To dt.Rows.Count - 1
                row = dt.Rows(counter)
                oTemp = New b_MachineTransactionMapping()

                For Each info As PropertyInfo In infos
                    ' DBNull cells become Nothing, which suits the Nullable and String properties
                    ' used by the other methods. A DBNull cell for a non-nullable property would
                    ' be set to that type's default value.
                    If row(info.Name) Is DBNull.Value Then
                        info.SetValue(oTemp, Nothing, Nothing)
                    Else
                        ' SetValue needs the cell's runtime type to be assignable to the property.
                        ' For example, a Decimal cell matches a Nullable(Of Decimal) property, but
                        ' an Int32 cell for a Decimal property would throw.
                        info.SetValue(oTemp, row(info.Name), Nothing)
                    End If
                Next
                colTemp.Add(oTemp)
            Next

            oTemp = Nothing
            infos = Nothing

            Return colTemp
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item, so it
        ''' is the reverse of ToListOfObjects. An empty list returns Nothing, and a Nothing list
        ''' throws on Count.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_machinetransactionmappingList As List(Of b_MachineTransactionMapping)) As DataTable
            If b_machinetransactionmappingList.Count = 0 Then
                Return Nothing
            End If

            Dim oTemp As b_MachineTransactionMapping
            Dim dr As DataRow
            ' Column names and types come from the first item's runtime type, and that property
            ' list is then applied to every item in the list.
            Dim props As PropertyInfo() = b_machinetransactionmappingList(0).GetType().GetProperties()

            Dim dt As New DataTable()
            For Each info As PropertyInfo In props
                ' DataColumn does not accept Nullable(Of T) as a column type, so the underlying
                ' type name is recovered from the text of the generic type instead.
                If info.PropertyType.IsGenericType Then
                    ' Trace: PropertyType.ToString() gives "System.Nullable`1[System.Decimal]".
                    ' Substring from the first "[" gives "[System.Decimal]", and removing the
                    ' brackets leaves "System.Decimal". Type.GetType is then called with
                    ' throwOnError False and ignoreCase True.
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If

            Next
            For Each obj As b_MachineTransactionMapping In b_machinetransactionmappingList
                oTemp = obj
                dr = dt.NewRow()
                For Each info As PropertyInfo In props
                    ' GetValue is called once for the test and again for the copy. Nothing is
                    ' stored as DBNull.Value because a DataRow cell cannot hold Nothing.
                    If info.GetValue(oTemp, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(oTemp, Nothing)
                    End If
                Next
                ' Each row is added only after all of its cells are filled, so the table never
                ' holds a partly filled row.
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            props = Nothing
            oTemp = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
