#Region "Namespace."
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps x_ChargeForAverageMinimumBalanceHistory objects to and from rows of the table of the same
''' name, using Enterprise Library's Database abstraction and SQL text with named parameters.
''' Insert, Update and Delete each have thin overloads that fill in defaults and forward to one full
''' overload. The defaults are no transaction, an empty connection string name, empty criteria, or a
''' throwaway id variable. The full overload picks the database, builds the SQL, binds values and
''' executes it. When no transaction is given it closes the command's connection in Finally; with a
''' transaction the connection is left to the caller. Retrieve streams rows through BuildList into a
''' list, and RetrieveByKey narrows that to one row by id. ToListOfObjects and ToDataTable convert
''' between DataTable and lists by matching property names to column names.
''' </summary>
Public Class x_ChargeForAverageMinimumBalanceHistoryDalc


#Region "Insert Method"

    ''' <summary>
    ''' Inserts using the default connection and no transaction; the generated id is written into a
    ''' local and discarded.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory)
        Dim ChargeForAverageMinimumBalanceHistoryId As Integer = 0
        Insert(x_chargeforaverageminimumbalancehistory, Nothing, String.Empty, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    ''' <summary>
    ''' Same as the simplest overload but against the named connection string; the generated id is
    ''' still discarded.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal connectionStringName As String)
        Dim ChargeForAverageMinimumBalanceHistoryId As Integer = 0
        Insert(x_chargeforaverageminimumbalancehistory, Nothing, connectionStringName, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    ''' <summary>
    ''' Lets the caller receive the new row's identity through the ByRef argument while using the
    ''' default connection.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByRef ChargeForAverageMinimumBalanceHistoryId As Integer)
        Insert(x_chargeforaverageminimumbalancehistory, Nothing, String.Empty, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal connectionStringName As String, ByRef ChargeForAverageMinimumBalanceHistoryId As Integer)
        Insert(x_chargeforaverageminimumbalancehistory, Nothing, connectionStringName, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction on the default connection and returns the
    ''' new identity through the ByRef argument.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction, ByRef ChargeForAverageMinimumBalanceHistoryId As Integer)
        Insert(x_chargeforaverageminimumbalancehistory, transaction, String.Empty, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ChargeForAverageMinimumBalanceHistoryId As Integer = 0
        Insert(x_chargeforaverageminimumbalancehistory, transaction, connectionStringName, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction)
        Dim ChargeForAverageMinimumBalanceHistoryId As Integer = 0
        Insert(x_chargeforaverageminimumbalancehistory, transaction, String.Empty, ChargeForAverageMinimumBalanceHistoryId)
    End Sub

    ''' <summary>
    ''' Full Insert that every other Insert overload reaches. It always writes all eight data
    ''' columns and then reads back the generated key. The ByRef id is overwritten only when
    ''' ExecuteScalar succeeds; on an exception it keeps whatever value the caller passed in.
    ''' </summary>
    Public Shared Overloads Sub Insert(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ChargeForAverageMinimumBalanceHistoryId As Integer)
        Dim genericDatabase As Database
        ' A Nothing or empty name both fall back to ConfigManager.ConnectionStringName, so the
        ' overloads that pass String.Empty use that configured connection.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim genericSqlQuery As New StringBuilder
        ' The column list and the parameter list built below must stay in the same order.
        ' ChargeForAverageMinimumBalanceHistoryId is not inserted; its value comes back from
        ' scope_identity instead.
        genericSqlQuery.Append("insert into x_ChargeForAverageMinimumBalanceHistory(")
        genericSqlQuery.Append("[AccountHeadId], [Charge], [FromDate], [ToDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        genericSqlQuery.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example "@AccountHeadId" on
        ' SQL Server. The same call is repeated when binding, so the placeholder and the parameter
        ' name always agree.
        genericSqlQuery.AppendFormat("{0}", genericDatabase.BuildParameterName("AccountHeadId"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("Charge"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("FromDate"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("ToDate"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
        genericSqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
        genericSqlQuery.Append(")")

         'Block added to return the newly generated Id on 10/05/2010
         genericSqlQuery.Append(" select scope_identity()")

        ' The command text holds two statements: the insert, then a select that returns the
        ' identity generated in this scope. The select is the only one that produces a result set,
        ' which is what ExecuteScalar reads.
        Dim genericDbCommand = genericDatabase.GetSqlStringCommand((genericSqlQuery.ToString()))
        Dim paramValue As Object
        ' Unlike Update, Insert binds every column. A property that is Nothing becomes DBNull, so
        ' the column receives NULL rather than being skipped.
        If (x_chargeforaverageminimumbalancehistory.AccountHeadId IsNot Nothing) Then
            paramValue = x_chargeforaverageminimumbalancehistory.AccountHeadId
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountHeadId"), DbType.Int32, paramValue)
        If (x_chargeforaverageminimumbalancehistory.Charge IsNot Nothing) Then
            paramValue = x_chargeforaverageminimumbalancehistory.Charge
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Charge"), DbType.Decimal, paramValue)
        ' For the date columns DateTime.MinValue is treated like Nothing. For example, FromDate =
        ' DateTime.MinValue inserts NULL. The integer and decimal columns have no such sentinel
        ' here, so Int32.MinValue is stored as-is.
        If (x_chargeforaverageminimumbalancehistory.FromDate IsNot Nothing AndAlso x_chargeforaverageminimumbalancehistory.FromDate.Value <> DateTime.MinValue) Then
            paramValue = x_chargeforaverageminimumbalancehistory.FromDate
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("FromDate"), DbType.DateTime, paramValue)
        If (x_chargeforaverageminimumbalancehistory.ToDate IsNot Nothing AndAlso x_chargeforaverageminimumbalancehistory.ToDate.Value <> DateTime.MinValue) Then
            paramValue = x_chargeforaverageminimumbalancehistory.ToDate
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ToDate"), DbType.DateTime, paramValue)
        If (x_chargeforaverageminimumbalancehistory.CreatedBy IsNot Nothing) Then
            paramValue = x_chargeforaverageminimumbalancehistory.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If (x_chargeforaverageminimumbalancehistory.CreatedOn IsNot Nothing AndAlso x_chargeforaverageminimumbalancehistory.CreatedOn.Value <> DateTime.MinValue) Then
            paramValue = x_chargeforaverageminimumbalancehistory.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If (x_chargeforaverageminimumbalancehistory.LastModifiedBy IsNot Nothing) Then
            paramValue = x_chargeforaverageminimumbalancehistory.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        If (x_chargeforaverageminimumbalancehistory.LastModifiedOn IsNot Nothing AndAlso x_chargeforaverageminimumbalancehistory.LastModifiedOn.Value <> DateTime.MinValue) Then
            paramValue = x_chargeforaverageminimumbalancehistory.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
        ' Only the ExecuteScalar call is inside Try, so the Finally block below always runs once
        ' execution has been attempted.
        Try
            If (transaction Is Nothing) Then
                ' CInt converts the numeric value returned by scope_identity to Integer. If the
                ' scalar is DBNull, CInt raises InvalidCastException and the caller's id is left
                ' untouched.
                ChargeForAverageMinimumBalanceHistoryId = CInt(genericDatabase.ExecuteScalar(genericDbCommand))
            Else
                ChargeForAverageMinimumBalanceHistoryId = CInt(genericDatabase.ExecuteScalar(genericDbCommand, transaction))
            End If

        Catch exception As Exception
            ' The Catch adds no handling of its own; every exception propagates to the caller
            ' after Finally runs.
            Throw (exception)
        Finally
            ' With a transaction the connection belongs to the transaction and must stay open so
            ' the caller can run further commands, commit or roll back. Only a connection this
            ' method obtained for itself is closed.
            If (transaction Is Nothing AndAlso genericDbCommand.Connection IsNot Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open) Then
                genericDbCommand.Connection.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Updates the row whose id matches the object's ChargeForAverageMinimumBalanceHistoryId, using
    ''' the default connection; returns the affected row count.
    ''' </summary>
    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Replaces the key-based where clause with the caller's criteria, so several rows may be
    ''' updated at once.
    ''' </summary>
    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal criteria As String) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, criteria, Nothing, String.Empty)
    End Function

    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_chargeforaverageminimumbalancehistory, criteria, transaction, String.Empty)
    End Function

    Public Shared Overloads Function Update(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim genericDatabase As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim genericDbCommand As DbCommand
        Dim genericSqlQuery As New StringBuilder
        If (x_chargeforaverageminimumbalancehistory.AccountHeadId IsNot Nothing) Then
            ' An empty builder means this is the first assignment, so no leading comma is written.
            ' The same check repeats for each column.
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("AccountHeadId = {0}", genericDatabase.BuildParameterName("AccountHeadId"))
        End If
        If (x_chargeforaverageminimumbalancehistory.Charge IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("Charge = {0}", genericDatabase.BuildParameterName("Charge"))
        End If
        If (x_chargeforaverageminimumbalancehistory.FromDate IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("FromDate = {0}", genericDatabase.BuildParameterName("FromDate"))
        End If
        If (x_chargeforaverageminimumbalancehistory.ToDate IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("ToDate = {0}", genericDatabase.BuildParameterName("ToDate"))
        End If
        If (x_chargeforaverageminimumbalancehistory.CreatedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
        End If
        If (x_chargeforaverageminimumbalancehistory.CreatedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
        End If
        If (x_chargeforaverageminimumbalancehistory.LastModifiedBy IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
        End If
        If (x_chargeforaverageminimumbalancehistory.LastModifiedOn IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(genericSqlQuery.ToString())) Then
                genericSqlQuery.Append(", ")
            End If
            genericSqlQuery.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property is set there is nothing to assign. The method returns 0 without
        ' creating a command or touching the database.
        If genericSqlQuery.Length = 0 Then
            Return 0
        End If

        ' With empty criteria the row is chosen by the object's own id. Otherwise the criteria
        ' text is appended verbatim after "where", and the object's id is ignored.
        If (String.IsNullOrEmpty(criteria)) Then
            genericSqlQuery.AppendFormat("  where  ChargeForAverageMinimumBalanceHistoryId = {0}", genericDatabase.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"))
        Else
            genericSqlQuery.AppendFormat(" where {0}", criteria)
        End If
        ' The "update ... set" prefix is inserted at position 0 only now, because the SET list had
        ' to be built first to know whether it was empty.
        genericSqlQuery.Insert(0, "update x_ChargeForAverageMinimumBalanceHistory set ")
        genericDbCommand = genericDatabase.GetSqlStringCommand((genericSqlQuery.ToString()))
        ' Parameter binding mirrors the SET conditions above, so each placeholder in the text gets
        ' exactly one parameter. Int32.MinValue acts as a sentinel for NULL. For example,
        ' AccountHeadId = Int32.MinValue produces "AccountHeadId = @AccountHeadId" bound to
        ' DBNull.
        If (x_chargeforaverageminimumbalancehistory.AccountHeadId IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.AccountHeadId = Int32.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("AccountHeadId"), DbType.Int32, x_chargeforaverageminimumbalancehistory.AccountHeadId)
            End If
        End If
        ' Decimal.MinValue is the Charge sentinel; any other value, including zero, is written as
        ' given.
        If (x_chargeforaverageminimumbalancehistory.Charge IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.Charge = Decimal.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Charge"), DbType.Decimal, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("Charge"), DbType.Decimal, x_chargeforaverageminimumbalancehistory.Charge)
            End If
        End If
        ' DateTime.MinValue writes NULL here, matching Insert's treatment of the date columns.
        If (x_chargeforaverageminimumbalancehistory.FromDate IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.FromDate = DateTime.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("FromDate"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("FromDate"), DbType.DateTime, x_chargeforaverageminimumbalancehistory.FromDate)
            End If
        End If
        If (x_chargeforaverageminimumbalancehistory.ToDate IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.ToDate = DateTime.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ToDate"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ToDate"), DbType.DateTime, x_chargeforaverageminimumbalancehistory.ToDate)
            End If
        End If
        If (x_chargeforaverageminimumbalancehistory.CreatedBy IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.CreatedBy = Int32.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_chargeforaverageminimumbalancehistory.CreatedBy)
            End If
        End If
        If (x_chargeforaverageminimumbalancehistory.CreatedOn IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.CreatedOn = DateTime.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_chargeforaverageminimumbalancehistory.CreatedOn)
            End If
        End If
        If (x_chargeforaverageminimumbalancehistory.LastModifiedBy IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.LastModifiedBy = Int32.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_chargeforaverageminimumbalancehistory.LastModifiedBy)
            End If
        End If
        If (x_chargeforaverageminimumbalancehistory.LastModifiedOn IsNot Nothing) Then
            If (x_chargeforaverageminimumbalancehistory.LastModifiedOn = DateTime.MinValue) Then
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_chargeforaverageminimumbalancehistory.LastModifiedOn)
            End If
        End If
        ' The key parameter is bound only when the where clause refers to it. Any placeholders
        ' inside caller-supplied criteria are not bound by this method.
        If (String.IsNullOrEmpty(criteria)) Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"), DbType.Int32, x_chargeforaverageminimumbalancehistory.ChargeForAverageMinimumBalanceHistoryId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                ' ExecuteNonQuery returns the number of rows affected. This is 0 when no row has
                ' the given id or matches the criteria.
                returnValue = genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                returnValue = genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
        Catch exception As Exception
            Throw (exception)
        Finally
            ' As in Insert, only a connection opened without a caller's transaction is closed
            ' here.
            If (transaction Is Nothing AndAlso genericDbCommand.Connection IsNot Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open) Then
                genericDbCommand.Connection.Close()
            End If
        End Try
        Return returnValue
    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Deletes the single row whose id matches the object's
    ''' ChargeForAverageMinimumBalanceHistoryId.
    ''' </summary>
    Public Shared Overloads Function Delete(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory) As Integer
        Return Delete(x_chargeforaverageminimumbalancehistory, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Overloads Function Delete(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_chargeforaverageminimumbalancehistory, Nothing, transaction, String.Empty)
    End Function

    Public Shared Overloads Function Delete(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_chargeforaverageminimumbalancehistory, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matching the criteria text. No object is passed, so the full overload
    ''' never reads one on this path.
    ''' </summary>
    Public Shared Overloads Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Overloads Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Overloads Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Full Delete. With empty criteria the object must be non-Nothing, because its id is read for
    ''' the key parameter. With criteria the object is not used. For example, Delete("AccountHeadId
    ''' = 5") runs "delete from x_ChargeForAverageMinimumBalanceHistory where AccountHeadId = 5".
    ''' </summary>
    Public Shared Overloads Function Delete(ByVal x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim genericDatabase As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim genericSqlQuery As New StringBuilder
        genericSqlQuery.AppendFormat("delete from x_ChargeForAverageMinimumBalanceHistory")
        ' Both branches add a where clause, so this method never issues a delete without one.
        If (String.IsNullOrEmpty(criteria)) Then
            genericSqlQuery.AppendFormat(" where ChargeForAverageMinimumBalanceHistoryId =  {0}", genericDatabase.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"))
        Else
            genericSqlQuery.AppendFormat(" where {0}", criteria)
        End If
        Dim genericDbCommand = genericDatabase.GetSqlStringCommand((genericSqlQuery.ToString()))
        ' This must use the same test as the where clause above, so that the key parameter exists
        ' exactly when its placeholder does.
        If (String.IsNullOrEmpty(criteria)) Then
            genericDatabase.AddInParameter(genericDbCommand, genericDatabase.BuildParameterName("ChargeForAverageMinimumBalanceHistoryId"), DbType.Int32, x_chargeforaverageminimumbalancehistory.ChargeForAverageMinimumBalanceHistoryId)
        End If
        Dim returnValue As Integer
        Try
            If (transaction Is Nothing) Then
                returnValue = genericDatabase.ExecuteNonQuery(genericDbCommand)
            Else
                returnValue = genericDatabase.ExecuteNonQuery(genericDbCommand, transaction)
            End If
        Catch exception As Exception
            Throw (exception)
        Finally
            If (transaction Is Nothing AndAlso genericDbCommand.Connection IsNot Nothing AndAlso genericDbCommand.Connection.State = ConnectionState.Open) Then
                genericDbCommand.Connection.Close()
            End If
        End Try
        ' Returns the number of rows deleted, which is 0 when nothing matched.
        Return returnValue
    End Function

#End Region

#Region "Retrieve Method"

    ''' <summary>
    ''' Builds "select * from x_ChargeForAverageMinimumBalanceHistory" and appends the criteria
    ''' verbatim after "where" when given. Empty criteria returns every row, and no matches yield an
    ''' empty list rather than Nothing.
    ''' </summary>
    Public Shared Overloads Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ChargeForAverageMinimumBalanceHistory)
        Dim genericSqlQuery As String = "select * from x_ChargeForAverageMinimumBalanceHistory"
        If (Not String.IsNullOrEmpty(criteria)) Then
            genericSqlQuery += " where " + criteria
        End If
        Dim genericDatabase As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim genericDataReader As DbDataReader = Nothing
        Try
	        ' The query runs as plain text with no parameters and outside any transaction. The
	        ' result is cast to DbDataReader because BuildList takes that type.
	        genericDataReader = CType(genericDatabase.ExecuteReader(CommandType.Text, genericSqlQuery), DbDataReader)
            ' Returning inside Try is fine: BuildList reads every row before Finally closes the
            ' reader.
            Return BuildList(genericDataReader)
        Catch exception As Exception
            Throw (exception)
        Finally
            If (genericDataReader IsNot Nothing AndAlso Not genericDataReader.IsClosed) Then
                genericDataReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows from the configured default connection.
    ''' </summary>
    Public Shared Overloads Function Retrieve() As List(Of x_ChargeForAverageMinimumBalanceHistory)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Filters with the given criteria on the default connection.
    ''' </summary>
    Public Shared Overloads Function Retrieve(ByVal criteria As String) As List(Of x_ChargeForAverageMinimumBalanceHistory)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by id on the default connection.
    ''' </summary>
    Public Shared Overloads Function RetrieveByKey(ByVal chargeforaverageminimumbalancehistoryid As Integer) As x_ChargeForAverageMinimumBalanceHistory
        Return RetrieveByKey(chargeforaverageminimumbalancehistoryid, String.Empty)
    End Function

    Public Shared Overloads Function RetrieveByKey(ByVal chargeforaverageminimumbalancehistoryid As Integer, ByVal connectionStringName As String) As x_ChargeForAverageMinimumBalanceHistory
        ' The Integer id is formatted straight into the criteria. For example, 42 gives
        ' "ChargeForAverageMinimumBalanceHistoryId = 42".
        Dim x_chargeforaverageminimumbalancehistoryList As List(Of x_ChargeForAverageMinimumBalanceHistory) = Retrieve(String.Format("ChargeForAverageMinimumBalanceHistoryId = {0}", chargeforaverageminimumbalancehistoryid), connectionStringName)
        ' Returns Nothing when no row has that id. If several rows matched, the first one read is
        ' returned.
        Return If(x_chargeforaverageminimumbalancehistoryList.Count = 0, Nothing, x_chargeforaverageminimumbalancehistoryList(0))
    End Function

#End Region

#Region "BuildList Method"

    ''' <summary>
    ''' Reads the reader to its end and creates one object per row. Columns are looked up by name,
    ''' so their order in "select *" does not matter. However, every named column must exist or the
    ''' reader's indexer throws. A DBNull column leaves that property at its value on a freshly
    ''' constructed object.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ChargeForAverageMinimumBalanceHistory)
        Dim x_chargeforaverageminimumbalancehistoryList As New List(Of x_ChargeForAverageMinimumBalanceHistory)
        Dim genericx_ChargeForAverageMinimumBalanceHistory As x_ChargeForAverageMinimumBalanceHistory
        While dataReader.Read()
            genericx_ChargeForAverageMinimumBalanceHistory = New x_ChargeForAverageMinimumBalanceHistory
            ' The DBNull check is needed because CInt, CDec and CDate cannot convert DBNull and
            ' would throw.
            If (Not IsDBNull(dataReader("ChargeForAverageMinimumBalanceHistoryId"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.ChargeForAverageMinimumBalanceHistoryId = CInt(dataReader("ChargeForAverageMinimumBalanceHistoryId"))
            End If
            If (Not IsDBNull(dataReader("AccountHeadId"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If (Not IsDBNull(dataReader("Charge"))) Then
                ' CDec converts whatever numeric type the provider returns for Charge to Decimal.
                genericx_ChargeForAverageMinimumBalanceHistory.Charge = CDec(dataReader("Charge"))
            End If
            If (Not IsDBNull(dataReader("FromDate"))) Then
                ' CDate converts the provider's date value to Date.
                genericx_ChargeForAverageMinimumBalanceHistory.FromDate = CDate(dataReader("FromDate"))
            End If
            If (Not IsDBNull(dataReader("ToDate"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.ToDate = CDate(dataReader("ToDate"))
            End If
            If (Not IsDBNull(dataReader("CreatedBy"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If (Not IsDBNull(dataReader("CreatedOn"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedBy"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If (Not IsDBNull(dataReader("LastModifiedOn"))) Then
                genericx_ChargeForAverageMinimumBalanceHistory.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            x_chargeforaverageminimumbalancehistoryList.Add(genericx_ChargeForAverageMinimumBalanceHistory)
        End While
        Return x_chargeforaverageminimumbalancehistoryList
    End Function

#End Region

#Region " Function To Convert DataTable to List"
    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows, so callers must check for
    ''' Nothing. Every public property of the type must have a column of the same name, or
    ''' dr(pro.Name) throws. Each value is assigned as stored, so column types must be assignable to
    ''' the property types.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ChargeForAverageMinimumBalanceHistory)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim genericT As x_ChargeForAverageMinimumBalanceHistory
        Dim columnsNames As New List(Of String)()
        Dim tList As New List(Of x_ChargeForAverageMinimumBalanceHistory)()
        Dim properties As Reflection.PropertyInfo()
        genericT = New x_ChargeForAverageMinimumBalanceHistory
        ' Reads the property list once from a throwaway instance and reuses it for every row.
        properties = genericT.GetType().GetProperties()
        For Each dr As DataRow In dt.Rows
            genericT = New x_ChargeForAverageMinimumBalanceHistory()
            For Each pro As Reflection.PropertyInfo In properties
                ' DBNull is translated to Nothing because reflection cannot assign DBNull to these
                ' properties.
                If (dr(pro.Name) Is DBNull.Value) Then
                    pro.SetValue(genericT, Nothing, Nothing)
                Else
                    ' The boxed column value is passed unconverted. For example, an Int32 value
                    ' can be set on a property of type Nullable(Of Integer).
                    pro.SetValue(genericT, dr(pro.Name), Nothing)
                End If
            Next
            tList.Add(genericT)
        Next
        genericT = Nothing
        properties = Nothing
        Return tList
    End Function

#End Region

#Region " Function To Convert List to DataTable"

    ''' <summary>
    ''' Returns Nothing when the list is empty; a Nothing list throws at Count. The columns come
    ''' from the public properties of the first item's runtime type, and one row is added per item.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_chargeforaverageminimumbalancehistoryList As List(Of x_ChargeForAverageMinimumBalanceHistory)) As DataTable
        If x_chargeforaverageminimumbalancehistoryList.Count = 0 Then
            Return Nothing
        End If

        Dim properties() As Reflection.PropertyInfo = x_chargeforaverageminimumbalancehistoryList.Item(0).GetType.GetProperties
        Dim dt As New DataTable()
        Dim dr As DataRow
        Dim i As Integer = 0
        While i < properties.Length
            Dim pro As Reflection.PropertyInfo = properties(i)
            ' DataColumn does not accept Nullable types, so generic property types are unwrapped
            ' to their type argument by parsing the type name.
            If pro.PropertyType.IsGenericType Then
                ' For Nullable(Of Integer), ToString gives "System.Nullable`1[System.Int32]".
                ' Taking the text from "[" and removing the brackets leaves "System.Int32".
                ' Type.GetType then resolves it without throwing and ignoring case.
                dt.Columns.Add(New DataColumn(pro.Name, System.Type.GetType(pro.PropertyType.ToString.Substring(pro.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pro.Name, pro.PropertyType))
            End If
            i += 1
        End While
        
        i = 0

        ' Fills one row per item in list order, writing each property value into the column of the
        ' same name.
        While i < x_chargeforaverageminimumbalancehistoryList.Count
            dr = dt.NewRow()
            Dim x_chargeforaverageminimumbalancehistory As x_ChargeForAverageMinimumBalanceHistory = x_chargeforaverageminimumbalancehistoryList.Item(i)
            Dim j As Integer = 0
            While (j < properties.Length)
                Dim pro As Reflection.PropertyInfo = properties(j)
                ' A property that is Nothing, including a Nullable with no value, is stored as
                ' DBNull, the DataTable's marker for a missing value.
                If pro.GetValue(x_chargeforaverageminimumbalancehistory, Nothing) Is Nothing Then
                    dr(pro.Name) = DBNull.Value
                Else
                    dr(pro.Name) = pro.GetValue(x_chargeforaverageminimumbalancehistory, Nothing)
                End If
                j += 1
            End While
            dt.Rows.Add(dr)
            i += 1

        End While

        dr = Nothing
        properties = Nothing
        Return dt

    End Function

#End Region

End Class
End Namespace
