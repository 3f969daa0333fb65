Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer

    ''' <summary>
    ''' Maps b_ReportAcHeadMap objects to and from rows of the b_ReportAcHeadMap table through
    ''' Enterprise Library Database commands built as SQL text. Each family of overloads (Insert,
    ''' Update, Delete, Retrieve) funnels into one full method. That method picks the database from
    ''' the given connection string name, or from ConfigManager.ConnectionStringName when the name
    ''' is null or empty. It binds entity values as named parameters and runs the command either on
    ''' its own connection or inside a caller-supplied DbTransaction. Insert hands back the new
    ''' identity key, Update and Delete return affected row counts, and Retrieve turns a data reader
    ''' into a list through BuildList. ToListOfObjects and ToDataTable convert between lists and
    ''' DataTables by matching public property names to column names through reflection.
    ''' </summary>
    Public Class b_ReportAcHeadMapDalc
#Region "Insert Method's"
        '''<Summary>
        '''Inserts a new row in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap)
            ' The generated key is written into this local and then dropped; callers that need the
            ' new ReportAcHeadMapId must use an overload with the ByRef parameter.
            Dim ReportAcHeadMapId As Integer = 0
            Insert(b_reportacheadmap, Nothing, String.Empty, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        ''' Inserts a new row in the b_ReportAcHeadMap table using the specified connection string name.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal connectionStringName As String)
            Dim ReportAcHeadMapId As Integer = 0
            Insert(b_reportacheadmap, Nothing, connectionStringName, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        '''Inserts a new row in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByRef ReportAcHeadMapId As Integer)
            ' The ByRef argument is passed straight through, so the key assigned inside the full
            ' Insert reaches the caller's variable.
            Insert(b_reportacheadmap, Nothing, String.Empty, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        ''' Inserts a new row in the b_ReportAcHeadMap table using the specified connection string name.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal connectionStringName As String, ByRef ReportAcHeadMapId As Integer)
            Insert(b_reportacheadmap, Nothing, connectionStringName, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        '''Inserts a new row in the b_ReportAcHeadMap table within a transaction.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction, ByRef ReportAcHeadMapId As Integer)
            Insert(b_reportacheadmap, transaction, String.Empty, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        '''Inserts a new row in the b_ReportAcHeadMap table within a transaction using the specified connection string name.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim ReportAcHeadMapId As Integer = 0
            Insert(b_reportacheadmap, transaction, connectionStringName, ReportAcHeadMapId)
        End Sub

        ''' <summary>
        ''' Passing String.Empty makes the full Insert fall back to the configured default
        ''' connection string name, like the other overloads without a name.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction)
            Dim ReportAcHeadMapId As Integer = 0
            Insert(b_reportacheadmap, transaction, String.Empty, ReportAcHeadMapId)
        End Sub

        '''<Summary>
        '''Inserts a new row in the b_ReportAcHeadMap table within a transaction using the specified connection string name.
        '''</Summary>
        Public Shared Sub Insert(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ReportAcHeadMapId As Integer)
            ' Every column except ReportAcHeadMapId is written, so that key must be generated by
            ' the database; the batch ends with a select that returns it, and ExecuteScalar reads
            ' it back into the ByRef ReportAcHeadMapId.
            Dim database As Database

            ' Null and empty names are treated alike and both select
            ' ConfigManager.ConnectionStringName; Update, Delete and Retrieve repeat this same
            ' rule.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim fieldValue As Object
            Dim strBuilder As New StringBuilder

            strBuilder.Append("insert into b_ReportAcHeadMap(")
            ' The column list and the placeholder list below must stay in the same order and use
            ' the same spellings, including ReportSructureId, or values land in the wrong columns.
            strBuilder.Append("[ReportSructureId], [ReportId], [AcHeadCode], [Total], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            strBuilder.Append(") values( ")
            strBuilder.AppendFormat("{0}", database.BuildParameterName("ReportSructureId"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("ReportId"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("AcHeadCode"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("Total"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
            strBuilder.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
            strBuilder.Append(")")

            ' scope_identity() returns the last identity produced in the current scope, so the key
            ' read back belongs to this insert rather than to an insert made by another session.
            strBuilder.Append(" select scope_identity()")
            dbCommand = database.GetSqlStringCommand(strBuilder.ToString())

            ' An unset nullable field is sent as DBNull, so the column is stored as NULL rather
            ' than as a default number.
            If (b_reportacheadmap.ReportSructureId.HasValue) Then
                fieldValue = b_reportacheadmap.ReportSructureId
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("ReportSructureId"), DbType.Int32, fieldValue)

            If (b_reportacheadmap.ReportId.HasValue) Then
                fieldValue = b_reportacheadmap.ReportId
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("ReportId"), DbType.Int32, fieldValue)

            ' AcHeadCode is a reference type, so Nothing, not HasValue, marks it unset; an empty
            ' string is not Nothing and is stored as an empty string.
            If (Not b_reportacheadmap.AcHeadCode Is Nothing) Then
                fieldValue = b_reportacheadmap.AcHeadCode
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("AcHeadCode"), DbType.String, fieldValue)

            If (b_reportacheadmap.Total.HasValue) Then
                fieldValue = b_reportacheadmap.Total
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("Total"), DbType.Decimal, fieldValue)

            If (b_reportacheadmap.CreatedBy.HasValue) Then
                fieldValue = b_reportacheadmap.CreatedBy
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, fieldValue)

            ' Only the two date columns also treat MinValue as NULL here; for example CreatedOn =
            ' DateTime.MinValue inserts NULL, while ReportId = Int32.MinValue or Total =
            ' Decimal.MinValue are inserted as those numbers, which Update would instead turn into
            ' NULL.
            If (b_reportacheadmap.CreatedOn.HasValue AndAlso b_reportacheadmap.CreatedOn.Value <> DateTime.MinValue) Then
                fieldValue = b_reportacheadmap.CreatedOn
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, fieldValue)

            If (b_reportacheadmap.LastModifiedBy.HasValue) Then
                fieldValue = b_reportacheadmap.LastModifiedBy
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, fieldValue)

            If (b_reportacheadmap.LastModifiedOn.HasValue AndAlso b_reportacheadmap.LastModifiedOn.Value <> DateTime.MinValue) Then
                fieldValue = b_reportacheadmap.LastModifiedOn
            Else
                fieldValue = DBNull.Value
            End If
            database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, fieldValue)

            Try
                If (transaction Is Nothing) Then
                    ' ExecuteScalar returns the value of the trailing select, which SQL Server
                    ' types as numeric; CInt converts that boxed decimal to Integer, so 57D
                    ' becomes 57.
                    ReportAcHeadMapId = CInt(database.ExecuteScalar(dbCommand))
                Else
                    ' With a transaction the command runs on the transaction's connection, so the
                    ' new row takes part in the caller's commit or rollback.
                    ReportAcHeadMapId = CInt(database.ExecuteScalar(dbCommand, transaction))
                End If
            Catch exp As Exception
                Throw exp
            Finally
                ' The connection is closed only when this method owned it; with a transaction the
                ' connection belongs to the caller and must stay open for the rest of that
                ' transaction.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Method's"
        '''<Summary>
        '''Updates record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap) As Integer
            ' Nothing as criteria makes the full Update match the row by the entity's own
            ' ReportAcHeadMapId.
            Return Update(b_reportacheadmap, Nothing, Nothing, String.Empty)
        End Function

        '''<Summary>
        '''Updates a record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction) As Integer
            Return Update(b_reportacheadmap, Nothing, transaction, String.Empty)
        End Function

        '''<Summary>
        '''Updates a record in the b_ReportAcHeadMap table with the specified connection string name.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(b_reportacheadmap, Nothing, transaction, connectionStringName)
        End Function

        '''<Summary>
        '''Updates record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal criteria As String) As Integer
            ' A non-empty criteria replaces the key match, so the same SET values are applied to
            ' every row the clause selects.
            Return Update(b_reportacheadmap, criteria, Nothing, String.Empty)
        End Function

        '''<Summary>
        '''Updates record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(b_reportacheadmap, criteria, Nothing, connectionStringName)
        End Function

        '''<Summary>
        '''Updates a record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(b_reportacheadmap, criteria, transaction, String.Empty)
        End Function

        '''<Summary>
        '''Updates a record in the b_ReportAcHeadMap table with the specified connection string name.
        '''</Summary>
        Public Shared Function Update(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Builds a partial update: only fields set on the entity appear in the SET list, so
            ' unset fields keep their stored values. A set field holding Int32.MinValue,
            ' Decimal.MinValue or DateTime.MinValue is written as NULL; AcHeadCode has no such
            ' marker and cannot be cleared through this method.
            Dim database As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim strBuilder As New StringBuilder

            If (b_reportacheadmap.ReportSructureId.HasValue) Then
                ' The separator is added only once the builder already holds an assignment, so the
                ' list reads "a = @a, b = @b" with no leading comma.
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("ReportSructureId = {0}", database.BuildParameterName("ReportSructureId"))
            End If
            If (b_reportacheadmap.ReportId.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("ReportId = {0}", database.BuildParameterName("ReportId"))
            End If
            If (Not b_reportacheadmap.AcHeadCode Is Nothing) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("AcHeadCode = {0}", database.BuildParameterName("AcHeadCode"))
            End If
            If (b_reportacheadmap.Total.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("Total = {0}", database.BuildParameterName("Total"))
            End If
            If (b_reportacheadmap.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, this test needs only HasValue, so a MinValue date still emits an
            ' assignment; the parameter step below binds it to NULL.
            If (b_reportacheadmap.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If
            If (b_reportacheadmap.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If
            If (b_reportacheadmap.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(strBuilder.ToString()) Then
                    strBuilder.Append(", ")
                End If
                strBuilder.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            ' With no field set there is nothing to assign, so 0 is returned without running any
            ' command, the same result as an update that matched no row.
            If strBuilder.Length = 0 Then
                Return 0
            End If

            ' Example on SQL Server, where BuildParameterName adds "@": ReportId = 5, Total =
            ' Decimal.MinValue, the rest unset and no criteria give "update b_ReportAcHeadMap set
            ' ReportId = @ReportId, Total = @Total  where  ReportAcHeadMapId =
            ' @ReportAcHeadMapId", with @Total bound to NULL.
            If (String.IsNullOrEmpty(criteria)) Then
                strBuilder.AppendFormat("  where  ReportAcHeadMapId = {0}", database.BuildParameterName("ReportAcHeadMapId"))
            Else
                ' criteria is placed verbatim after "where" as SQL text, so it must be a complete
                ' condition on this table's columns; no parameter is created for it.
                strBuilder.AppendFormat(" where {0}", criteria)
            End If

            ' The statement head is prefixed last because the SET list had to start on an empty
            ' builder for the separator test above to find the first assignment.
            strBuilder.Insert(0, "update b_ReportAcHeadMap set ")
            dbCommand = database.GetSqlStringCommand(strBuilder.ToString())

            ' Each parameter is added under exactly the same condition that emitted its
            ' placeholder; changing one condition without the other leaves a placeholder unbound
            ' or a parameter with no placeholder.
            If (b_reportacheadmap.ReportSructureId.HasValue) Then
                ' Int32.MinValue here means "store NULL", which lets a caller clear the column;
                ' any other value is bound as given.
                If (b_reportacheadmap.ReportSructureId.Value = Int32.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("ReportSructureId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("ReportSructureId"), DbType.Int32, b_reportacheadmap.ReportSructureId)
                End If
            End If
            If (b_reportacheadmap.ReportId.HasValue) Then
                If (b_reportacheadmap.ReportId.Value = Int32.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("ReportId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("ReportId"), DbType.Int32, b_reportacheadmap.ReportId)
                End If
            End If
            ' AcHeadCode is bound as given, so an empty string is stored as an empty string and
            ' never as NULL.
            If (Not b_reportacheadmap.AcHeadCode Is Nothing) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("AcHeadCode"), DbType.String, b_reportacheadmap.AcHeadCode)
            End If
            If (b_reportacheadmap.Total.HasValue) Then
                ' Decimal.MinValue plays the same clearing role for Total as Int32.MinValue does
                ' for the integer columns.
                If (b_reportacheadmap.Total.Value = Decimal.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("Total"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("Total"), DbType.Decimal, b_reportacheadmap.Total)
                End If
            End If
            If (b_reportacheadmap.CreatedBy.HasValue) Then
                If (b_reportacheadmap.CreatedBy.Value = Int32.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, b_reportacheadmap.CreatedBy)
                End If
            End If
            If (b_reportacheadmap.CreatedOn.HasValue) Then
                If (b_reportacheadmap.CreatedOn.Value = DateTime.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, b_reportacheadmap.CreatedOn)
                End If
            End If
            If (b_reportacheadmap.LastModifiedBy.HasValue) Then
                If (b_reportacheadmap.LastModifiedBy.Value = Int32.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, b_reportacheadmap.LastModifiedBy)
                End If
            End If
            If (b_reportacheadmap.LastModifiedOn.HasValue) Then
                If (b_reportacheadmap.LastModifiedOn.Value = DateTime.MinValue) Then
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(dbCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_reportacheadmap.LastModifiedOn)
                End If
            End If

            ' The key parameter is bound only when the default where clause that references it was
            ' emitted.
            If (String.IsNullOrEmpty(criteria)) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ReportAcHeadMapId"), DbType.Int32, b_reportacheadmap.ReportAcHeadMapId)
            End If

            Try
                If (transaction Is Nothing) Then
                    ' ExecuteNonQuery returns the affected row count; with the key clause this is
                    ' 1 when the row exists and 0 when it does not.
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch exp As Exception
                Throw exp
            Finally
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Delete Method's"
        '''<Summary>
        '''Deletes a record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Delete(ByVal b_reportacheadmap As b_ReportAcHeadMap) As Integer
            ' The entity supplies only its ReportAcHeadMapId; its other fields play no part in a
            ' delete.
            Return Delete(b_reportacheadmap, Nothing, Nothing, String.Empty)
        End Function

        '''<Summary>
        '''Deletes a record in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Delete(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction) As Integer
            Return Delete(b_reportacheadmap, Nothing, transaction, String.Empty)
        End Function

        '''<Summary>
        ''' Deletes a record in the b_ReportAcHeadMap table with the specified connection string name.
        '''</Summary>
        Public Shared Function Delete(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(b_reportacheadmap, Nothing, transaction, connectionStringName)
        End Function

        '''<Summary>
        '''Deletes a record in the b_ReportAcHeadMap table with the specified Where clause.
        '''</Summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' The entity passed is Nothing, so criteria must be non-empty here; the key path would
            ' need to read ReportAcHeadMapId from the entity.
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        '''<Summary>
        ''' Deletes a record in the b_ReportAcHeadMap table wih the specified connection string name.
        '''</Summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        '''<Summary>
        '''Deletes a record in the b_ReportAcHeadMap table with the specified Where clause within a transaction.
        '''</Summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        '''<Summary>
        '''Deletes a record in the b_ReportAcHeadMap table with the specified Where clause within the specified connection string name.
        '''</Summary>
        Public Shared Function Delete(ByVal b_reportacheadmap As b_ReportAcHeadMap, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' With null or empty criteria the row is chosen by
            ' b_reportacheadmap.ReportAcHeadMapId, so the entity must then be non-null. Otherwise
            ' criteria is used verbatim as the where condition, may remove many rows, and the
            ' count of removed rows is returned.
            Dim database As Database

            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim strBuilder As New StringBuilder

            strBuilder.AppendFormat("delete from b_ReportAcHeadMap")
            If (String.IsNullOrEmpty(criteria)) Then
                strBuilder.AppendFormat(" where ReportAcHeadMapId =  {0}", database.BuildParameterName("ReportAcHeadMapId"))
            Else
                strBuilder.AppendFormat(" where {0}", criteria)
            End If

            ' The key parameter below is bound only on the default path, matching the placeholder
            ' emitted above.
            dbCommand = database.GetSqlStringCommand(strBuilder.ToString())

            If (String.IsNullOrEmpty(criteria)) Then
                database.AddInParameter(dbCommand, database.BuildParameterName("ReportAcHeadMapId"), DbType.Int32, b_reportacheadmap.ReportAcHeadMapId)
            End If

            Try
                If (transaction Is Nothing) Then
                    Return database.ExecuteNonQuery(dbCommand)
                Else
                    Return database.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch exp As Exception
                Throw exp
            Finally
                ' As in Insert, a caller's transaction keeps its connection open; only a
                ' connection this method opened is closed.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try
        End Function
#End Region

#Region "Retrieve Method's"
        '''<Summary>
        '''Retrieves a record from the b_ReportAcHeadMap table based on the specified Where clause and the connection string name.
        '''</Summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ReportAcHeadMap)
            Dim database As Database
            Dim dataReader As DbDataReader
            Dim strSQL As String
            Dim b_reportacheadmapList As List(Of b_ReportAcHeadMap)

            ' select * returns every column, and BuildList reads nine of them by name, so all nine
            ' must exist in the table for the read to succeed.
            strSQL = "select * from b_ReportAcHeadMap"

            If Not String.IsNullOrEmpty(criteria) Then
                ' criteria is appended verbatim after "where"; an empty or null criteria returns
                ' every row of the table.
                strSQL = strSQL + " where " + criteria
            End If

            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' Starting from Nothing lets the Finally block tell whether ExecuteReader failed
            ' before any reader existed.
            dataReader = Nothing

            Try
                dataReader = CType(database.ExecuteReader(System.Data.CommandType.Text, strSQL), System.Data.Common.DbDataReader)
                ' The list is fully built before Return, so closing the reader in Finally does not
                ' affect the objects handed back.
                b_reportacheadmapList = BuildList(dataReader)
                Return b_reportacheadmapList
            Catch exp As Exception
                Throw exp
            Finally
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        '''<Summary>
        ''' Retrieves all records in the b_ReportAcHeadMap table.
        '''</Summary>
        Public Shared Function Retrieve() As List(Of b_ReportAcHeadMap)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        '''<Summary>
        '''Retrieves records in the b_ReportAcHeadMap table with the specified Where clause.
        '''</Summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_ReportAcHeadMap)
            Return Retrieve(criteria, String.Empty)
        End Function

        '''<Summary>
        ''' Gets a record from the b_ReportAcHeadMap table by a  b_ReportAcHeadMap primary key using the specified connection string name.
        '''</Summary>
        Public Shared Function RetrieveByKey(ByVal reportacheadmapid As Integer, ByVal connectionStringName As String) As b_ReportAcHeadMap
            ' The Integer key is formatted into the criteria text, so 42 gives "ReportAcHeadMapId
            ' = 42"; as a number it needs no quoting.
            Dim b_reportacheadmapList As List(Of b_ReportAcHeadMap) = Retrieve(String.Format("ReportAcHeadMapId = {0}", reportacheadmapid), connectionStringName)
            ' No match yields Nothing rather than an exception; if several rows matched, only the
            ' first in reader order is returned.
            If b_reportacheadmapList.Count = 0 Then
                Return Nothing
            End If
            Return b_reportacheadmapList(0)
        End Function

        '''<Summary>
        ''' Gets a record from the b_ReportAcHeadMap table by a  b_ReportAcHeadMap primary key using the default connection string name.
        '''</Summary>
        Public Shared Function RetrieveByKey(ByVal reportacheadmapid As Integer) As b_ReportAcHeadMap
            Return RetrieveByKey(reportacheadmapid, String.Empty)
        End Function

        '''<Summary>
        ''' Build a list of b_ReportAcHeadMap objects from the provided DataReader.
        '''</Summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_ReportAcHeadMap)
            ' Reads rows until Read returns False and builds a new object for each. A DBNull
            ' column is skipped, so that property keeps whatever value the b_ReportAcHeadMap
            ' constructor left in it.
            Dim myb_reportacheadmap As b_ReportAcHeadMap
            Dim listOfb_ReportAcHeadMap As New List(Of b_ReportAcHeadMap)
            While dataReader.Read()
                myb_reportacheadmap = New b_ReportAcHeadMap

                If Not IsDBNull(dataReader("ReportAcHeadMapId")) Then
                    ' Each conversion assumes the column holds a value convertible to the target
                    ' type; otherwise CInt, CStr, CDec or CDate throws InvalidCastException and
                    ' Retrieve rethrows it.
                    myb_reportacheadmap.ReportAcHeadMapId = CInt(dataReader("ReportAcHeadMapId"))
                End If
                If Not IsDBNull(dataReader("ReportSructureId")) Then
                    myb_reportacheadmap.ReportSructureId = CInt(dataReader("ReportSructureId"))
                End If
                If Not IsDBNull(dataReader("ReportId")) Then
                    myb_reportacheadmap.ReportId = CInt(dataReader("ReportId"))
                End If
                If Not IsDBNull(dataReader("AcHeadCode")) Then
                    myb_reportacheadmap.AcHeadCode = CStr(dataReader("AcHeadCode"))
                End If
                If Not IsDBNull(dataReader("Total")) Then
                    myb_reportacheadmap.Total = CDec(dataReader("Total"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    myb_reportacheadmap.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    myb_reportacheadmap.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    myb_reportacheadmap.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    myb_reportacheadmap.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                listOfb_ReportAcHeadMap.Add(myb_reportacheadmap)
            End While
            Return listOfb_ReportAcHeadMap
        End Function

        '''<Summary>
        ''' Gets a List of b_ReportAcHeadMap records  using a dataTable.
        '''</Summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ReportAcHeadMap)
            ' An empty table yields Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim b_reportacheadmapList As New List(Of b_ReportAcHeadMap)
            ' This first instance only supplies the property list; every row is filled into a
            ' fresh instance created inside the loop.
            Dim b_reportacheadmap As New b_ReportAcHeadMap
            Dim collectionOfProperty As PropertyInfo() = b_reportacheadmap.GetType().GetProperties()
            For j As Integer = 0 To dt.Rows.Count - 1 Step +1
                Dim b_reportacheadmapRow As DataRow
                b_reportacheadmapRow = dt.Rows(j)
                b_reportacheadmap = New b_ReportAcHeadMap
                For i As Integer = 0 To collectionOfProperty.Length - 1 Step +1
                    Dim p As PropertyInfo = collectionOfProperty(i)
                    ' Every public property of b_ReportAcHeadMap needs a column of the same name
                    ' in dt; a missing column makes the DataRow indexer throw.
                    If b_reportacheadmapRow(p.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, which leaves a nullable property without a value
                        ' and an AcHeadCode string as Nothing.
                        p.SetValue(b_reportacheadmap, Nothing, Nothing)
                    Else
                        ' The cell value is assigned without conversion, so the column type must
                        ' match the property type, for example an Int32 column for an Integer?
                        ' property; a mismatch makes SetValue throw.
                        p.SetValue(b_reportacheadmap, b_reportacheadmapRow(p.Name), Nothing)
                    End If
                Next
                b_reportacheadmapList.Add(b_reportacheadmap)
            Next
            b_reportacheadmap = Nothing
            collectionOfProperty = Nothing
            Return b_reportacheadmapList
        End Function

        '''<Summary>
        ''' Converts a list of b_ReportAcHeadMap objects to a Datatable
        '''</Summary>
        Public Shared Function ToDataTable(ByVal b_reportacheadmapList As List(Of b_ReportAcHeadMap)) As DataTable
            ' An empty list yields Nothing; the columns come from the runtime type of the first
            ' item, which every later item is assumed to share.
            If b_reportacheadmapList.Count = 0 Then Return Nothing
            Dim collectionOfProperty As PropertyInfo() = b_reportacheadmapList.Item(0).GetType().GetProperties()
            Dim dataTableOfb_ReportAcHeadMap As New DataTable
            Dim indexOfProperty As Integer = 0
            While indexOfProperty < collectionOfProperty.Length
                Dim p As PropertyInfo = collectionOfProperty(indexOfProperty)
                ' A DataColumn cannot hold a Nullable type, so for generic property types the
                ' underlying type is extracted from the type's name.
                If p.PropertyType.IsGenericType Then
                    ' Integer? has the name "System.Nullable`1[System.Int32]"; the text from the
                    ' first "[" with the brackets removed is "System.Int32". Type.GetType resolves
                    ' that name without throwing and ignoring case.
                    dataTableOfb_ReportAcHeadMap.Columns.Add(New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dataTableOfb_ReportAcHeadMap.Columns.Add(New DataColumn(p.Name, p.PropertyType))
                End If
                indexOfProperty += 1
            End While
            Dim b_reportacheadmap As b_ReportAcHeadMap
            Dim b_reportacheadmapRow As DataRow
            indexOfProperty = 0
            ' indexOfProperty is reused here as the index into the list of objects, not as a
            ' property index.
            While indexOfProperty < b_reportacheadmapList.Count
                b_reportacheadmap = b_reportacheadmapList(indexOfProperty)
                b_reportacheadmapRow = dataTableOfb_ReportAcHeadMap.NewRow()
                Dim innerIndex As Integer = 0
                While innerIndex < collectionOfProperty.Length
                    Dim p As PropertyInfo = CType(collectionOfProperty(innerIndex), PropertyInfo)
                    ' A Nothing value, such as an unset nullable or a Nothing AcHeadCode, is
                    ' stored as DBNull so the cell reads as null in the table.
                    If p.GetValue(b_reportacheadmap, Nothing) Is Nothing Then
                        b_reportacheadmapRow(p.Name) = DBNull.Value
                    Else
                        ' A nullable with a value boxes to its underlying type, which matches the
                        ' column type chosen from the extracted name above.
                        b_reportacheadmapRow(p.Name) = p.GetValue(b_reportacheadmap, Nothing)
                    End If
                    innerIndex += 1
                End While
                dataTableOfb_ReportAcHeadMap.Rows.Add(b_reportacheadmapRow)
                indexOfProperty += 1
            End While
            b_reportacheadmapRow = Nothing
            collectionOfProperty = Nothing
            Return dataTableOfb_ReportAcHeadMap
        End Function
#End Region

    End Class
End Namespace
