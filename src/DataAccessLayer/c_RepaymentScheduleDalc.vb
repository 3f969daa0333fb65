' Persists c_RepaymentSchedule entities to the c_RepaymentSchedule table and reads them back
' through Enterprise Library's Database abstraction, using parameterized SQL text built at
' runtime. Each write family (Insert, Update, Delete) funnels its short overloads into one full
' method. That method resolves the database from a connection string name, falling back to
' ConfigManager.ConnectionStringName when the name is empty, then runs the command on its own or
' inside a caller's DbTransaction. Retrieve hands an open data reader to BuildList, which builds
' one entity per row. ToListOfObjects and ToDataTable convert between entity lists and DataTables
' by reflection, with no database access.
#Region "Namespaces"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' All members are Shared and the class holds no fields, so every call creates its own Database and
''' command and nothing is shared between calls.
''' </summary>
Public Class c_RepaymentScheduleDalc
#Region "Insert Methods"
    ''' <summary>
    ''' The seven short Insert overloads all forward to the four-argument Insert, filling in Nothing
    ''' for the transaction, String.Empty for the connection name, or a local throwaway variable for
    ''' the new key.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule)
        Dim RepaymentScheduleId As Integer = 0
        Insert(c_repaymentschedule, Nothing, String.Empty, RepaymentScheduleId)
    End Sub

    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal connectionStringName As String)
        Dim RepaymentScheduleId As Integer = 0
        Insert(c_repaymentschedule, Nothing, connectionStringName, RepaymentScheduleId)
    End Sub

    ''' <summary>
    ''' Use this overload, or another with a ByRef RepaymentScheduleId, when the caller needs the
    ''' identity value the database assigned to the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByRef RepaymentScheduleId As Integer)
        Insert(c_repaymentschedule, Nothing, String.Empty, RepaymentScheduleId)
    End Sub

    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal connectionStringName As String, ByRef RepaymentScheduleId As Integer)
        Insert(c_repaymentschedule, Nothing, connectionStringName, RepaymentScheduleId)
    End Sub

    ''' <summary>
    ''' Passing a transaction enlists the insert in it; the caller then owns commit, rollback and
    ''' closing the connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction, ByRef RepaymentScheduleId As Integer)
        Insert(c_repaymentschedule, transaction, String.Empty, RepaymentScheduleId)
    End Sub

    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim RepaymentScheduleId As Integer = 0
        Insert(c_repaymentschedule, transaction, connectionStringName, RepaymentScheduleId)
    End Sub

    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction)
        Dim RepaymentScheduleId As Integer = 0
        Insert(c_repaymentschedule, transaction, String.Empty, RepaymentScheduleId)
    End Sub

    ''' <summary>
    ''' Builds a single INSERT for all fourteen data columns, binds one parameter per column, and
    ''' returns the generated key through RepaymentScheduleId. RepaymentScheduleId itself is never
    ''' inserted, so the table must generate it.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef RepaymentScheduleId As Integer)
        Dim _db As Database = Nothing
        ' An empty or Nothing name means the configured default connection; any other name must
        ' exist in configuration for CreateDatabase to succeed.
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_cmd As DbCommand
        Dim sql_builder As StringBuilder = New StringBuilder()
        ' The column list and the placeholder list below must stay in the same order and count;
        ' adding a column means adding it to the list, adding a placeholder, and binding a
        ' parameter.
        sql_builder.Append("insert into c_RepaymentSchedule(")
        sql_builder.Append("[AccountId], [ExpectedDate], [TotalInstallments], [CurrentInstallmentNumber], [EMI], [ExpectedBalance], [InterestRate], [ExpectedInterestAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [PrincipalAmount], [IsExecuted]")
        sql_builder.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, so the same names must be used
        ' again when the parameters are bound.
        sql_builder.AppendFormat("{0}", _db.BuildParameterName("AccountId"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("ExpectedDate"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("TotalInstallments"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("CurrentInstallmentNumber"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("EMI"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("ExpectedBalance"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("InterestRate"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("ExpectedInterestAmount"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("CreatedBy"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("CreatedOn"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("LastModifiedBy"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("LastModifiedOn"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("PrincipalAmount"))
        sql_builder.AppendFormat(",{0}", _db.BuildParameterName("IsExecuted"))
        sql_builder.Append(")")
        ' Appending select scope_identity() to the same batch makes ExecuteScalar return the
        ' identity created by this insert in this scope, rather than one created by another
        ' session or a trigger.
        sql_builder.Append(" select scope_identity()")
        sql_cmd = _db.GetSqlStringCommand(sql_builder.ToString())

        ' dbValue is reused for each column; every branch assigns it before it is bound, so no
        ' value leaks from one column to the next.
        Dim dbValue As Object

        ' A property without a value is sent as DBNull.Value, so the column receives NULL, or its
        ' default only if the SQL omitted it, which it never does here.
        If c_repaymentschedule.AccountId.HasValue = True Then
            dbValue = c_repaymentschedule.AccountId
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("AccountId"), DbType.Int32, dbValue)

        ' For date columns, DateTime.MinValue is treated the same as no value and written as NULL.
        ' The numeric columns in Insert have no such sentinel check, so Int32.MinValue or
        ' Decimal.MinValue is written as given.
        If c_repaymentschedule.ExpectedDate.HasValue = True AndAlso c_repaymentschedule.ExpectedDate.Value <> DateTime.MinValue Then
            dbValue = c_repaymentschedule.ExpectedDate
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedDate"), DbType.DateTime, dbValue)

        If c_repaymentschedule.TotalInstallments.HasValue = True Then
            dbValue = c_repaymentschedule.TotalInstallments
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("TotalInstallments"), DbType.Int32, dbValue)

        If c_repaymentschedule.CurrentInstallmentNumber.HasValue = True Then
            dbValue = c_repaymentschedule.CurrentInstallmentNumber
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, dbValue)

        If c_repaymentschedule.EMI.HasValue = True Then
            dbValue = c_repaymentschedule.EMI
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("EMI"), DbType.Decimal, dbValue)

        If c_repaymentschedule.ExpectedBalance.HasValue = True Then
            dbValue = c_repaymentschedule.ExpectedBalance
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedBalance"), DbType.Decimal, dbValue)

        If c_repaymentschedule.InterestRate.HasValue = True Then
            dbValue = c_repaymentschedule.InterestRate
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("InterestRate"), DbType.Decimal, dbValue)

        If c_repaymentschedule.ExpectedInterestAmount.HasValue = True Then
            dbValue = c_repaymentschedule.ExpectedInterestAmount
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, dbValue)

        If c_repaymentschedule.CreatedBy.HasValue = True Then
            dbValue = c_repaymentschedule.CreatedBy
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, dbValue)

        If c_repaymentschedule.CreatedOn.HasValue = True AndAlso c_repaymentschedule.CreatedOn.Value <> DateTime.MinValue Then
            dbValue = c_repaymentschedule.CreatedOn
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, dbValue)

        If c_repaymentschedule.LastModifiedBy.HasValue = True Then
            dbValue = c_repaymentschedule.LastModifiedBy
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, dbValue)

        If c_repaymentschedule.LastModifiedOn.HasValue = True AndAlso c_repaymentschedule.LastModifiedOn.Value <> DateTime.MinValue Then
            dbValue = c_repaymentschedule.LastModifiedOn
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, dbValue)

        If c_repaymentschedule.PrincipalAmount.HasValue = True Then
            dbValue = c_repaymentschedule.PrincipalAmount
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("PrincipalAmount"), DbType.Decimal, dbValue)

        ' IsExecuted is bound as DbType.Boolean, so a True or False value reaches the database as
        ' a bit and an unset value as NULL.
        If c_repaymentschedule.IsExecuted.HasValue = True Then
            dbValue = c_repaymentschedule.IsExecuted
        Else
            dbValue = DBNull.Value
        End If

        _db.AddInParameter(sql_cmd, _db.BuildParameterName("IsExecuted"), DbType.Boolean, dbValue)

        ' ExecuteScalar returns the first column of the first result set, which here is the value
        ' of scope_identity().
        Try
            If transaction Is Nothing Then
                ' scope_identity() yields a numeric value, so CInt converts it to the Integer key;
                ' for example, a returned 42 becomes 42.
                RepaymentScheduleId = CInt(_db.ExecuteScalar(sql_cmd))
            Else
                RepaymentScheduleId = CInt(_db.ExecuteScalar(sql_cmd, transaction))
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Without a transaction the connection belongs to this call and is closed here if
            ' still open. With a transaction it is left open so the caller can go on using it.
            If transaction Is Nothing Then
                If (Not sql_cmd.Connection Is Nothing AndAlso sql_cmd.Connection.State = ConnectionState.Open) Then
                    sql_cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' The short Update overloads forward to the four-argument Update, using Nothing for absent
    ''' criteria or transaction and String.Empty for the default connection.
    ''' </summary>
    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule) As Integer
        Update = Update(c_repaymentschedule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction) As Integer
        Update = Update(c_repaymentschedule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Update = Update(c_repaymentschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' With criteria, the WHERE clause is the caller's text instead of the key match, so one call
    ''' can update many rows; the entity's RepaymentScheduleId is then ignored.
    ''' </summary>
    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal criteria As String) As Integer
        Update = Update(c_repaymentschedule, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Update = Update(c_repaymentschedule, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Update = Update(c_repaymentschedule, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Writes only the columns whose property has a value and returns the number of affected rows,
    ''' or 0 when there is nothing to set.
    ''' </summary>
    Public Shared Function Update(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim _db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_cmd As DbCommand

        ' The SET list is built first, without the leading update keyword, so an empty builder can
        ' be detected afterwards.
        Dim sql_builder As New StringBuilder()

        ' A property left as Nothing is left out of the SET list, so that column keeps its stored
        ' value; this lets a caller update part of a row by filling in only some properties.
        If c_repaymentschedule.AccountId.HasValue = True Then
            ' Reads as (ToString = String.Empty) = False, so a comma goes before every assignment
            ' after the first. With AccountId and EMI set, the list becomes "AccountId = p, EMI =
            ' q", where p and q stand for the prefixed parameter names.
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("AccountId = {0}", _db.BuildParameterName("AccountId"))
        End If

        ' Unlike Insert, a DateTime.MinValue date still enters the SET list here; the binding step
        ' below turns it into NULL, so MinValue clears the column.
        If c_repaymentschedule.ExpectedDate.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("ExpectedDate = {0}", _db.BuildParameterName("ExpectedDate"))
        End If

        If c_repaymentschedule.TotalInstallments.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("TotalInstallments = {0}", _db.BuildParameterName("TotalInstallments"))
        End If

        If c_repaymentschedule.CurrentInstallmentNumber.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("CurrentInstallmentNumber = {0}", _db.BuildParameterName("CurrentInstallmentNumber"))
        End If

        If c_repaymentschedule.EMI.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("EMI = {0}", _db.BuildParameterName("EMI"))
        End If

        If c_repaymentschedule.ExpectedBalance.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("ExpectedBalance = {0}", _db.BuildParameterName("ExpectedBalance"))
        End If

        If c_repaymentschedule.InterestRate.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("InterestRate = {0}", _db.BuildParameterName("InterestRate"))
        End If

        If c_repaymentschedule.ExpectedInterestAmount.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("ExpectedInterestAmount = {0}", _db.BuildParameterName("ExpectedInterestAmount"))
        End If

        If c_repaymentschedule.CreatedBy.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("CreatedBy = {0}", _db.BuildParameterName("CreatedBy"))
        End If

        If c_repaymentschedule.CreatedOn.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("CreatedOn = {0}", _db.BuildParameterName("CreatedOn"))
        End If

        If c_repaymentschedule.LastModifiedBy.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("LastModifiedBy = {0}", _db.BuildParameterName("LastModifiedBy"))
        End If

        If c_repaymentschedule.LastModifiedOn.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("LastModifiedOn = {0}", _db.BuildParameterName("LastModifiedOn"))
        End If

        If c_repaymentschedule.PrincipalAmount.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("PrincipalAmount = {0}", _db.BuildParameterName("PrincipalAmount"))
        End If

        ' IsExecuted joins the SET list on HasValue alone, just as every other column does.
        If c_repaymentschedule.IsExecuted.HasValue = True Then
            If sql_builder.ToString = String.Empty = False Then
                sql_builder.Append(", ")
            End If
            sql_builder.AppendFormat("IsExecuted = {0}", _db.BuildParameterName("IsExecuted"))
        End If

        ' When no property has a value the method returns 0 without opening a connection or
        ' sending any SQL.
        If sql_builder.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is matched on RepaymentScheduleId, which is bound from the
        ' entity further down.
        If String.IsNullOrEmpty(criteria) Then
            sql_builder.AppendFormat("  where  RepaymentScheduleId = {0}", _db.BuildParameterName("RepaymentScheduleId"))
        Else
            ' The criteria string is placed after where as raw SQL text, so it must be a complete,
            ' valid condition for this table.
            sql_builder.AppendFormat(" where {0}", criteria)
        End If

        ' The update keyword and table name are inserted at position 0 only now, after the empty
        ' check, so the emptiness test sees only the SET list.
        sql_builder.Insert(0, "update c_RepaymentSchedule set ")

        sql_cmd = _db.GetSqlStringCommand(sql_builder.ToString())


        ' Parameters are added under the same conditions that put their placeholders in the SET
        ' list, so each placeholder has exactly one bound parameter.
        If c_repaymentschedule.AccountId Is Nothing = False Then
            ' Int32.MinValue serves as a sentinel for NULL: a property holding it sets the column
            ' to NULL instead of storing that number.
            If c_repaymentschedule.AccountId.Value = Int32.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("AccountId"), DbType.Int32, c_repaymentschedule.AccountId)
            End If
        End If

        If c_repaymentschedule.ExpectedDate Is Nothing = False Then
            ' Date.MinValue clears the date column; for example, an ExpectedDate of Date.MinValue
            ' produces ExpectedDate = NULL.
            If c_repaymentschedule.ExpectedDate.Value = Date.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedDate"), DbType.DateTime, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedDate"), DbType.DateTime, c_repaymentschedule.ExpectedDate)
            End If
        End If

        If c_repaymentschedule.TotalInstallments Is Nothing = False Then
            If c_repaymentschedule.TotalInstallments.Value = Int32.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("TotalInstallments"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("TotalInstallments"), DbType.Int32, c_repaymentschedule.TotalInstallments)
            End If
        End If

        If c_repaymentschedule.CurrentInstallmentNumber Is Nothing = False Then
            If c_repaymentschedule.CurrentInstallmentNumber.Value = Int32.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CurrentInstallmentNumber"), DbType.Int32, c_repaymentschedule.CurrentInstallmentNumber)
            End If
        End If

        If c_repaymentschedule.EMI Is Nothing = False Then
            ' Decimal.MinValue is the sentinel for the decimal columns, so an EMI of
            ' Decimal.MinValue writes NULL into EMI.
            If c_repaymentschedule.EMI.Value = Decimal.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("EMI"), DbType.Decimal, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("EMI"), DbType.Decimal, c_repaymentschedule.EMI)
            End If
        End If

        If c_repaymentschedule.ExpectedBalance Is Nothing = False Then
            If c_repaymentschedule.ExpectedBalance.Value = Decimal.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedBalance"), DbType.Decimal, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedBalance"), DbType.Decimal, c_repaymentschedule.ExpectedBalance)
            End If
        End If

        If c_repaymentschedule.InterestRate Is Nothing = False Then
            If c_repaymentschedule.InterestRate.Value = Decimal.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("InterestRate"), DbType.Decimal, c_repaymentschedule.InterestRate)
            End If
        End If

        If c_repaymentschedule.ExpectedInterestAmount Is Nothing = False Then
            If c_repaymentschedule.ExpectedInterestAmount.Value = Decimal.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("ExpectedInterestAmount"), DbType.Decimal, c_repaymentschedule.ExpectedInterestAmount)
            End If
        End If

        If c_repaymentschedule.CreatedBy Is Nothing = False Then
            If c_repaymentschedule.CreatedBy.Value = Int32.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedBy"), DbType.Int32, c_repaymentschedule.CreatedBy)
            End If
        End If

        If c_repaymentschedule.CreatedOn Is Nothing = False Then
            If c_repaymentschedule.CreatedOn.Value = Date.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("CreatedOn"), DbType.DateTime, c_repaymentschedule.CreatedOn)
            End If
        End If

        If c_repaymentschedule.LastModifiedBy Is Nothing = False Then
            If c_repaymentschedule.LastModifiedBy.Value = Int32.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_repaymentschedule.LastModifiedBy)
            End If
        End If

        If c_repaymentschedule.LastModifiedOn Is Nothing = False Then
            If c_repaymentschedule.LastModifiedOn.Value = Date.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_repaymentschedule.LastModifiedOn)
            End If
        End If

        If c_repaymentschedule.PrincipalAmount Is Nothing = False Then
            If c_repaymentschedule.PrincipalAmount.Value = Decimal.MinValue Then
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("PrincipalAmount"), DbType.Decimal, DBNull.Value)
            Else
                _db.AddInParameter(sql_cmd, _db.BuildParameterName("PrincipalAmount"), DbType.Decimal, c_repaymentschedule.PrincipalAmount)
            End If
        End If

        ' IsExecuted has no sentinel, so whatever Boolean value it holds is written.
        If c_repaymentschedule.IsExecuted Is Nothing = False Then
            _db.AddInParameter(sql_cmd, _db.BuildParameterName("IsExecuted"), DbType.Boolean, c_repaymentschedule.IsExecuted)
        End If

        ' The key parameter is bound only when the WHERE clause uses it; with caller criteria no
        ' key parameter is added.
        If String.IsNullOrEmpty(criteria) = True Then
            _db.AddInParameter(sql_cmd, _db.BuildParameterName("RepaymentScheduleId"), DbType.Int32, c_repaymentschedule.RepaymentScheduleId)
        End If

        ' ExecuteNonQuery returns the number of rows affected, which the caller receives as the
        ' result of Update; a key that matches no row gives 0.
        Try
            If transaction Is Nothing Then
                Return _db.ExecuteNonQuery(sql_cmd)
            Else
                Return _db.ExecuteNonQuery(sql_cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it, the same rule as in Insert.
            If transaction Is Nothing Then
                If (Not sql_cmd.Connection Is Nothing AndAlso sql_cmd.Connection.State = ConnectionState.Open) Then
                    sql_cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " Delete Methods "
    ''' <summary>
    ''' The Delete overloads that take an entity delete by its RepaymentScheduleId; they pass
    ''' Nothing as criteria.
    ''' </summary>
    Public Shared Function Delete(ByVal c_repaymentschedule As c_RepaymentSchedule) As Integer
        Delete = Delete(c_repaymentschedule, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction) As Integer
        Delete = Delete(c_repaymentschedule, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Delete = Delete(c_repaymentschedule, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing as the entity, so their criteria must not be empty: with empty
    ''' criteria the full method reads RepaymentScheduleId from the entity, which is Nothing here.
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
    ''' Deletes either the single row whose key matches the entity or every row matched by the raw
    ''' criteria text, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal c_repaymentschedule As c_RepaymentSchedule, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim _db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sql_cmd As DbCommand

        Dim sql_builder As New StringBuilder()

        ' AppendFormat is called with no arguments here, so the text is appended unchanged.
        sql_builder.AppendFormat("delete from c_RepaymentSchedule")

        ' Without criteria the statement always carries a key condition, so the keyless overloads
        ' never produce an unconditional delete.
        If String.IsNullOrEmpty(criteria) Then
            sql_builder.AppendFormat(" where RepaymentScheduleId =  {0}", _db.BuildParameterName("RepaymentScheduleId"))
        Else
            ' The caller's criteria follow where verbatim; a condition that matches every row
            ' deletes every row.
            sql_builder.AppendFormat(" where {0}", criteria)
        End If

        sql_cmd = _db.GetSqlStringCommand(sql_builder.ToString())

        ' This test must match the one above so that the key parameter exists exactly when its
        ' placeholder does.
        If String.IsNullOrEmpty(criteria) Then
            _db.AddInParameter(sql_cmd, _db.BuildParameterName("RepaymentScheduleId"), DbType.Int32, c_repaymentschedule.RepaymentScheduleId)
        End If

        ' Runs the delete with the same transaction and connection ownership rules as Insert and
        ' Update.
        Try
            If transaction Is Nothing Then
                Return _db.ExecuteNonQuery(sql_cmd)
            Else
                Return _db.ExecuteNonQuery(sql_cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If (Not sql_cmd.Connection Is Nothing AndAlso sql_cmd.Connection.State = ConnectionState.Open) Then
                    sql_cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns every row of c_RepaymentSchedule, or only those matching criteria, as a list of
    ''' entities. No match gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_RepaymentSchedule)
        Dim _db As Database = Nothing
        Dim SQL_SELECT As String
        ' select * lets BuildList find each column by name; BuildList fails if any column it reads
        ' is missing from the result.
        SQL_SELECT = "select * from c_RepaymentSchedule"
        ' Criteria is appended as raw SQL after where, the same convention the Update and Delete
        ' methods use.
        If String.IsNullOrEmpty(criteria) = False Then
            SQL_SELECT &= " where " & criteria
        End If

        If String.IsNullOrEmpty(connectionStringName) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The reader is declared outside Try so Finally can close it even when BuildList throws
        ' partway through the rows.
        Dim indataReader As IDataReader = Nothing
        Try
            ' ExecuteReader with CommandType.Text sends SQL_SELECT as a plain statement with no
            ' parameters.
            indataReader = _db.ExecuteReader(System.Data.CommandType.Text, SQL_SELECT)
            Return BuildList(indataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed only if it was created and is still open; ExecuteReader may
            ' fail before indataReader is assigned.
            If Not indataReader Is Nothing Then
                If indataReader.IsClosed = False Then
                    indataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retrieve with no arguments returns the whole table from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_RepaymentSchedule)
        Retrieve = Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_RepaymentSchedule)
        Retrieve = Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one schedule by its key. It returns Nothing when no row matches and the first row
    ''' if, against expectation, several do.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal repaymentscheduleid As Int32, ByVal connectionStringName As String) As c_RepaymentSchedule
        ' The key is an Int32, so formatting it into the criteria string yields only digits and an
        ' optional minus sign; for example, 17 becomes RepaymentScheduleId = 17.
        Dim listc_repaymentschedule As List(Of c_RepaymentSchedule) = Retrieve(String.Format("RepaymentScheduleId = {0}", repaymentscheduleid), connectionStringName)
        ' Callers must check for Nothing, since a missing key does not throw.
        If listc_repaymentschedule.Count = 0 Then
            Return Nothing
        End If

        Return listc_repaymentschedule(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal repaymentscheduleid As Int32) As c_RepaymentSchedule
        Return RetrieveByKey(repaymentscheduleid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads every remaining row of an open reader into a new entity and returns the list in reader
    ''' order. The caller stays responsible for closing the reader.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_RepaymentSchedule)

        Dim listc_repaymentschedule As New List(Of c_RepaymentSchedule)
        Dim c_repaymentschedule As c_RepaymentSchedule

        ' Read advances one row per pass and returns False after the last, so an empty result
        ' produces an empty list.
        While dataReader.Read()
            c_repaymentschedule = New c_RepaymentSchedule()

            ' A NULL column leaves the property at whatever value the new entity starts with,
            ' instead of forcing a default value onto it.
            If IsDBNull(dataReader("RepaymentScheduleId")) = False Then
                c_repaymentschedule.RepaymentScheduleId = CInt(dataReader("RepaymentScheduleId"))
            End If

            If IsDBNull(dataReader("AccountId")) = False Then
                c_repaymentschedule.AccountId = CInt(dataReader("AccountId"))
            End If

            If IsDBNull(dataReader("ExpectedDate")) = False Then
                c_repaymentschedule.ExpectedDate = CDate(dataReader("ExpectedDate"))
            End If

            If IsDBNull(dataReader("TotalInstallments")) = False Then
                c_repaymentschedule.TotalInstallments = CInt(dataReader("TotalInstallments"))
            End If

            If IsDBNull(dataReader("CurrentInstallmentNumber")) = False Then
                c_repaymentschedule.CurrentInstallmentNumber = CInt(dataReader("CurrentInstallmentNumber"))
            End If

            If IsDBNull(dataReader("EMI")) = False Then
                ' CDec converts any numeric type the provider returns into Decimal, so a money or
                ' float column still reads into the Decimal property.
                c_repaymentschedule.EMI = CDec(dataReader("EMI"))
            End If

            If IsDBNull(dataReader("ExpectedBalance")) = False Then
                c_repaymentschedule.ExpectedBalance = CDec(dataReader("ExpectedBalance"))
            End If

            If IsDBNull(dataReader("InterestRate")) = False Then
                c_repaymentschedule.InterestRate = CDec(dataReader("InterestRate"))
            End If

            If IsDBNull(dataReader("ExpectedInterestAmount")) = False Then
                c_repaymentschedule.ExpectedInterestAmount = CDec(dataReader("ExpectedInterestAmount"))
            End If

            If IsDBNull(dataReader("CreatedBy")) = False Then
                c_repaymentschedule.CreatedBy = CInt(dataReader("CreatedBy"))
            End If

            If IsDBNull(dataReader("CreatedOn")) = False Then
                c_repaymentschedule.CreatedOn = CDate(dataReader("CreatedOn"))
            End If

            If IsDBNull(dataReader("LastModifiedBy")) = False Then
                c_repaymentschedule.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If

            If IsDBNull(dataReader("LastModifiedOn")) = False Then
                c_repaymentschedule.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            If IsDBNull(dataReader("PrincipalAmount")) = False Then
                c_repaymentschedule.PrincipalAmount = CDec(dataReader("PrincipalAmount"))
            End If

            If IsDBNull(dataReader("IsExecuted")) = False Then
                c_repaymentschedule.IsExecuted = CBool(dataReader("IsExecuted"))
            End If

            ' A new entity is created for each row, so list items never share one instance.
            listc_repaymentschedule.Add(c_repaymentschedule)
        End While

        BuildList = listc_repaymentschedule
    End Function

#End Region

#Region "ToEntity Method"
    ''' <summary>
    ''' Converts each DataTable row into an entity by copying, for every public property, the column
    ''' of the same name. An empty table returns Nothing, not an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_RepaymentSchedule)

        ' Callers must handle Nothing here; a table with no rows never yields an empty list.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim c_repaymentscheduleList As New List(Of c_RepaymentSchedule)
        Dim c_repaymentschedule As c_RepaymentSchedule = New c_RepaymentSchedule()
        ' The property list is read once from a template instance and reused for every row, since
        ' all rows map to the same type.
        Dim listOfProperties As PropertyInfo() = c_repaymentschedule.[GetType]().GetProperties()
        Dim dr As DataRow

        Dim intLoopIndex As Integer = 0

        ' Rows are visited by index from 0 to Count - 1, so the output keeps the table's row
        ' order.
        For intLoopIndex = 0 To dt.Rows.Count - 1
            dr = dt.Rows(intLoopIndex)
            c_repaymentschedule = New c_RepaymentSchedule()

            Dim objPropertyInfo As PropertyInfo
            For Each objPropertyInfo In listOfProperties

                ' Every public property needs a column of the same name, including
                ' RepaymentScheduleId; the DataRow indexer throws when a column is missing.
                If dr(objPropertyInfo.Name) Is DBNull.Value Then
                    ' DBNull is mapped to Nothing, which leaves a nullable property empty.
                    objPropertyInfo.SetValue(c_repaymentschedule, Nothing, Nothing)
                Else
                    ' SetValue does no type conversion, so each column's runtime type must be
                    ' assignable to its property; for example, an Int32 column can fill a nullable
                    ' Integer, but a Decimal column cannot.
                    objPropertyInfo.SetValue(c_repaymentschedule, dr(objPropertyInfo.Name), Nothing)
                End If

            Next

            c_repaymentscheduleList.Add(c_repaymentschedule)
        Next

        ' Clearing these locals is not needed for the result; the list returned below holds every
        ' entity built.
        c_repaymentschedule = Nothing
        listOfProperties = Nothing
        Return c_repaymentscheduleList
    End Function
#End Region

#Region "ToDataTable Method"
    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per entity, in list
    ''' order. An empty list returns Nothing, and a Nothing list throws when Count is read.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal c_repaymentscheduleList As List(Of c_RepaymentSchedule)) As DataTable

        If c_repaymentscheduleList.Count = 0 Then
            Return Nothing
        End If

        ' Column shape comes from the first element's runtime type, so every element must be of
        ' that same type for the GetValue calls below.
        Dim listOfProperties As PropertyInfo() = c_repaymentscheduleList(0).[GetType]().GetProperties()
        Dim dataTableFromList As New DataTable()

        For Each objPropertyInfo As PropertyInfo In listOfProperties
            ' Nullable properties are generic types, and a DataColumn cannot take Nullable(Of T)
            ' as its type, so the inner type name is pulled out of the type's string form.
            If objPropertyInfo.PropertyType.IsGenericType = True Then
                ' For a nullable Integer, ToString gives "System.Nullable`1[System.Int32]"; the
                ' substring from "[" is "[System.Int32]", stripping the brackets leaves
                ' "System.Int32", and Type.GetType with throwOnError False and ignoreCase True
                ' resolves it to Int32.
                dataTableFromList.Columns.Add(New DataColumn(objPropertyInfo.Name, Type.GetType(objPropertyInfo.PropertyType.ToString.Substring(objPropertyInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic properties such as String keep their own type as the column type.
                dataTableFromList.Columns.Add(New DataColumn(objPropertyInfo.Name, objPropertyInfo.PropertyType))
            End If
        Next

        Dim intLoopIndex As Integer = 0
        Dim c_repaymentschedule As c_RepaymentSchedule = Nothing
        Dim dr As DataRow

        ' Each entity becomes one new row, added in list order, so row n matches list item n.
        While intLoopIndex < c_repaymentscheduleList.Count
            c_repaymentschedule = c_repaymentscheduleList(intLoopIndex)
            dr = dataTableFromList.NewRow()

            For Each objPropertyInfo As PropertyInfo In listOfProperties
                ' A property that is Nothing becomes DBNull.Value, because a DataRow cannot store
                ' Nothing for a typed column.
                If objPropertyInfo.GetValue(c_repaymentschedule, Nothing) Is Nothing Then
                    dr(objPropertyInfo.Name) = DBNull.Value
                Else
                    dr(objPropertyInfo.Name) = objPropertyInfo.GetValue(c_repaymentschedule, Nothing)
                End If
            Next

            dataTableFromList.Rows.Add(dr)
            intLoopIndex += 1
        End While

        dr = Nothing
        listOfProperties = Nothing
        c_repaymentschedule = Nothing
        ' The returned table has no primary key or constraints; it only mirrors the property
        ' values.
        Return dataTableFromList
    End Function

#End Region


End Class
End Namespace
