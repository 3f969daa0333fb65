Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Text
Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods that move x_AccountBalancing objects to and from the
''' x_AccountBalancing table, plus reflection helpers that convert between those objects and a
''' DataTable. The class holds no fields: each full-parameter method resolves its own Database,
''' builds a parameterized SQL string, runs it and releases the connection. The shorter overloads
''' only fill in defaults and forward the call.
''' </summary>
Public Class x_AccountBalancingDalc

#Region "Insert Methods"
    ''' <summary>
    ''' The insert overloads all forward to the four-argument Insert. A Nothing transaction runs the
    ''' statement on its own connection, and an empty connection name selects the default name from
    ''' ConfigManager.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing)
        ' The literal 0 is passed to a ByRef parameter, so the new identity is written into a
        ' temporary and lost. Callers who need the generated key must use an overload that takes
        ' AccountBalancingId.
        Insert(x_accountbalancing, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal connectionStringName As String)
        Insert(x_accountbalancing, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' AccountBalancingId is ByRef, so the caller's variable receives the identity the database
    ''' generates for the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByRef AccountBalancingId As Int32)
        Insert(x_accountbalancing, Nothing, String.Empty, AccountBalancingId)
    End Sub

    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal connectionStringName As String, ByRef AccountBalancingId As Int32)
        Insert(x_accountbalancing, Nothing, connectionStringName, AccountBalancingId)
    End Sub

    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction, ByRef AccountBalancingId As Int32)
        Insert(x_accountbalancing, transaction, String.Empty, AccountBalancingId)
    End Sub

    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_accountbalancing, transaction, connectionStringName, 0)
    End Sub

    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction)
        Insert(x_accountbalancing, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Writes all thirteen data columns, but never AccountBalancingId, because the table generates
    ''' it and it comes back through the ByRef argument. Nothing-valued properties are stored as
    ''' NULL; the Update method instead skips them.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef AccountBalancingId As Int32)

        Dim db As Database
        ' Each call creates its own Database from the name, or from ConfigManager's name when the
        ' argument is Nothing or empty. Both cases go through DatabaseFactory, so the name must
        ' exist in the application's connection-string configuration.
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim obj As System.Object
        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into x_AccountBalancing(")

        ' The column list and the parameter list built below must stay in the same order and
        ' count. If a column is added here without a matching placeholder, the insert fails at run
        ' time.
        sqlCommand.Append("[AccountId], [AccountHeadId], [AccountNumber], [Name], [LotNumber], [Balance], [LastTransactionDate], [InterestAmount], [CurrentInterest], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")

        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix. The same call is repeated when
        ' each parameter is added, so the placeholder text and the parameter name always match.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AccountNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Name"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LotNumber"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("Balance"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastTransactionDate"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CurrentInterest"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' The trailing select runs in the same batch, so ExecuteScalar returns the identity value
        ' created by this insert rather than a row count.
        sqlCommand.Append(" select scope_identity()")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' Each Nothing property becomes DBNull.Value, which inserts NULL. Integer and decimal
        ' properties are sent as they are, even when they hold MinValue, because only the date
        ' columns treat MinValue as empty in this method.
        If x_accountbalancing.AccountId IsNot Nothing Then
            obj = x_accountbalancing.AccountId
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, obj)

        If x_accountbalancing.AccountHeadId IsNot Nothing Then
            obj = x_accountbalancing.AccountHeadId
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, obj)

        ' AccountNumber is sent as DbType.Int32, so it must hold a whole number that fits in 32
        ' bits.
        If x_accountbalancing.AccountNumber IsNot Nothing Then
            obj = x_accountbalancing.AccountNumber
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, obj)

        If x_accountbalancing.Name IsNot Nothing Then
            obj = x_accountbalancing.Name
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, obj)

        If x_accountbalancing.LotNumber IsNot Nothing Then
            obj = x_accountbalancing.LotNumber
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, obj)

        If x_accountbalancing.Balance IsNot Nothing Then
            obj = x_accountbalancing.Balance
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, obj)

        ' Date columns treat both Nothing and DateTime.MinValue as no date, so an unset date is
        ' stored as NULL rather than as the earliest possible date.
        If x_accountbalancing.LastTransactionDate IsNot Nothing AndAlso x_accountbalancing.LastTransactionDate.Value <> DateTime.MinValue Then
            obj = x_accountbalancing.LastTransactionDate
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, obj)

        If x_accountbalancing.InterestAmount IsNot Nothing Then
            obj = x_accountbalancing.InterestAmount
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, obj)

        If x_accountbalancing.CurrentInterest IsNot Nothing Then
            obj = x_accountbalancing.CurrentInterest
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, obj)

        If x_accountbalancing.CreatedBy IsNot Nothing Then
            obj = x_accountbalancing.CreatedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)

        If x_accountbalancing.CreatedOn IsNot Nothing AndAlso x_accountbalancing.CreatedOn.Value <> DateTime.MinValue Then
            obj = x_accountbalancing.CreatedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)

        If x_accountbalancing.LastModifiedBy IsNot Nothing Then
            obj = x_accountbalancing.LastModifiedBy
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)

        If x_accountbalancing.LastModifiedOn IsNot Nothing AndAlso x_accountbalancing.LastModifiedOn.Value <> DateTime.MinValue Then
            obj = x_accountbalancing.LastModifiedOn
        Else
            obj = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

        ' Exceptions are rethrown unchanged. The Finally block still runs, so the connection is
        ' released on both success and failure.
        Try
            If transaction Is Nothing Then
                ' CInt converts the scalar returned by scope_identity to Int32. If the insert
                ' produced no identity, the scalar is DBNull and the conversion throws.
                AccountBalancingId = CInt(db.ExecuteScalar(dbCommand))
            Else
                AccountBalancingId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. With a caller's transaction,
            ' the connection belongs to that transaction and must stay open until the caller
            ' commits or rolls back.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Sub
#End Region

#Region "Update Methods"
    ''' <summary>
    ''' The update overloads forward to the four-argument Update. Without criteria, the row is
    ''' chosen by the object's AccountBalancingId. Each overload returns the number of affected
    ''' rows.
    ''' </summary>
    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing) As Int32
        ' Passing Nothing as criteria selects the key path, so
        ' x_accountbalancing.AccountBalancingId must identify the target row.
        Dim returnValue As Int32 = Update(x_accountbalancing, Nothing, Nothing, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction) As Int32
        Dim returnValue As Int32 = Update(x_accountbalancing, Nothing, transaction, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim returnValue As Int32 = Update(x_accountbalancing, Nothing, transaction, connectionStringName)
        Return returnValue
    End Function

    ''' <summary>
    ''' Criteria is raw SQL placed after "where". It can match many rows, and every matched row
    ''' receives the same SET values.
    ''' </summary>
    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal criteria As System.String) As Int32
        Dim returnValue As Int32 = Update(x_accountbalancing, criteria, Nothing, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal criteria As System.String, ByVal connectionStringName As String) As Int32
        Dim returnValue As Int32 = Update(x_accountbalancing, criteria, Nothing, connectionStringName)
        Return returnValue
    End Function

    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal criteria As System.String, ByVal transaction As DbTransaction) As Int32
        Dim returnValue As Int32 = Update(x_accountbalancing, criteria, transaction, String.Empty)
        Return returnValue
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE: only properties that are not Nothing appear in the SET list.
    ''' Leaving a property as Nothing therefore keeps the stored value, while a MinValue sentinel
    ''' writes NULL. For example, with only Balance = 10.5 and AccountBalancingId = 7, the statement
    ''' becomes "update x_AccountBalancing set Balance = &lt;p&gt;  where  AccountBalancingId =
    ''' &lt;p&gt;".
    ''' </summary>
    Public Shared Function Update(ByVal x_accountbalancing As x_AccountBalancing, ByVal criteria As System.String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The SET clause is collected first without the "update ... set" prefix. This keeps the
        ' emptiness test for comma placement and the zero-length check below working on the
        ' assignments alone.
        If x_accountbalancing.AccountId IsNot Nothing Then
            ' A comma is added before every assignment except the first. If AccountId and Name are
            ' set, the result is "AccountId = <p>, Name = <p>".
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_accountbalancing.AccountHeadId IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_accountbalancing.AccountNumber IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AccountNumber = {0}", db.BuildParameterName("AccountNumber"))
        End If
        If x_accountbalancing.Name IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Name = {0}", db.BuildParameterName("Name"))
        End If
        If x_accountbalancing.LotNumber IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LotNumber = {0}", db.BuildParameterName("LotNumber"))
        End If
        If x_accountbalancing.Balance IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("Balance = {0}", db.BuildParameterName("Balance"))
        End If
        If x_accountbalancing.LastTransactionDate IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastTransactionDate = {0}", db.BuildParameterName("LastTransactionDate"))
        End If
        If x_accountbalancing.InterestAmount IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
        End If
        If x_accountbalancing.CurrentInterest IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CurrentInterest = {0}", db.BuildParameterName("CurrentInterest"))
        End If
        If x_accountbalancing.CreatedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_accountbalancing.CreatedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_accountbalancing.LastModifiedBy IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_accountbalancing.LastModifiedOn IsNot Nothing Then
            If Not [String].IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When every property is Nothing, nothing is assigned. The method then returns 0 without
        ' opening a connection or running any SQL.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' The key path adds the AccountBalancingId placeholder, and a matching parameter is added
        ' near the end of the method. The criteria path adds no key parameter.
        If [String].IsNullOrEmpty(criteria) Then

            sqlCommand.AppendFormat("  where  AccountBalancingId = {0}", db.BuildParameterName("AccountBalancingId"))
        Else
            ' The criteria text goes into the statement unchanged. It may use only literals or the
            ' placeholders of columns present in this SET list, because no other parameters are
            ' added.
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If

        ' The prefix is inserted at position 0 only after the where clause is attached, which
        ' gives the final order "update x_AccountBalancing set <assignments> where <condition>".
        sqlCommand.Insert(0, "update x_AccountBalancing set ")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' The parameters below are added under the same conditions that added their placeholders,
        ' so every placeholder in the SQL has exactly one matching parameter.
        If x_accountbalancing.AccountId IsNot Nothing Then
            ' Int32.MinValue acts as a sentinel meaning "set to NULL", because Nothing here means
            ' "leave the column out". For example, AccountId = Int32.MinValue produces "AccountId
            ' = <p>" with DBNull as the value.
            If x_accountbalancing.AccountId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_accountbalancing.AccountId)
            End If
        End If
        If x_accountbalancing.AccountHeadId IsNot Nothing Then
            If x_accountbalancing.AccountHeadId = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_accountbalancing.AccountHeadId)
            End If
        End If
        If x_accountbalancing.AccountNumber IsNot Nothing Then
            If x_accountbalancing.AccountNumber = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountNumber"), DbType.Int32, x_accountbalancing.AccountNumber)
            End If
        End If
        ' Name has no sentinel value, so this method can change Name to any non-Nothing string but
        ' cannot set it to NULL.
        If x_accountbalancing.Name IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Name"), DbType.String, x_accountbalancing.Name)
        End If
        If x_accountbalancing.LotNumber IsNot Nothing Then
            If x_accountbalancing.LotNumber = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LotNumber"), DbType.Int32, x_accountbalancing.LotNumber)
            End If
        End If
        If x_accountbalancing.Balance IsNot Nothing Then
            If x_accountbalancing.Balance = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Balance"), DbType.Decimal, x_accountbalancing.Balance)
            End If
        End If
        ' Unlike Insert, a MinValue date here is only reached when the property is not Nothing.
        ' The date then becomes NULL in the database, while Nothing leaves the column untouched.
        If x_accountbalancing.LastTransactionDate IsNot Nothing Then
            If x_accountbalancing.LastTransactionDate = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastTransactionDate"), DbType.DateTime, x_accountbalancing.LastTransactionDate)
            End If
        End If
        If x_accountbalancing.InterestAmount IsNot Nothing Then
            If x_accountbalancing.InterestAmount = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_accountbalancing.InterestAmount)
            End If
        End If
        If x_accountbalancing.CurrentInterest IsNot Nothing Then
            If x_accountbalancing.CurrentInterest = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CurrentInterest"), DbType.Decimal, x_accountbalancing.CurrentInterest)
            End If
        End If
        If x_accountbalancing.CreatedBy IsNot Nothing Then
            If x_accountbalancing.CreatedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_accountbalancing.CreatedBy)
            End If
        End If
        If x_accountbalancing.CreatedOn IsNot Nothing Then
            If x_accountbalancing.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_accountbalancing.CreatedOn)
            End If
        End If
        If x_accountbalancing.LastModifiedBy IsNot Nothing Then
            If x_accountbalancing.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_accountbalancing.LastModifiedBy)
            End If
        End If
        If x_accountbalancing.LastModifiedOn IsNot Nothing Then
            If x_accountbalancing.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_accountbalancing.LastModifiedOn)
            End If
        End If
        ' The key parameter is needed only when the where clause was built from
        ' AccountBalancingId. With criteria, adding it would supply a parameter that the SQL never
        ' references.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountBalancingId"), DbType.Int32, x_accountbalancing.AccountBalancingId)
        End If

        Dim returnValue As Int32
        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows changed. A zero means no row matched
                ' the key or the criteria.
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, only a connection opened for this call is closed. A caller's
            ' transaction keeps its connection open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' The delete overloads that take an object delete by that object's AccountBalancingId. The
    ''' criteria-only overloads pass Nothing as the object and depend on the criteria text instead.
    ''' </summary>
    Public Shared Function Delete(ByVal x_accountbalancing As x_AccountBalancing) As Int32
        Dim returnValue As Int32 = Delete(x_accountbalancing, Nothing, Nothing, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Delete(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction) As Int32
        Dim returnValue As Int32 = Delete(x_accountbalancing, Nothing, transaction, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Delete(ByVal x_accountbalancing As x_AccountBalancing, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim returnValue As Int32 = Delete(x_accountbalancing, Nothing, transaction, connectionStringName)
        Return returnValue
    End Function

    ''' <summary>
    ''' Criteria is pasted after "where". Its text decides which rows are removed, and the return
    ''' value is the number of rows deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As System.String) As Int32
        Dim returnValue As Int32 = Delete(Nothing, criteria, Nothing, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Delete(ByVal criteria As System.String, ByVal connectionStringName As String) As Int32
        Dim returnValue As Int32 = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return returnValue
    End Function

    Public Shared Function Delete(ByVal criteria As System.String, ByVal transaction As DbTransaction) As Int32
        Dim returnValue As Int32 = Delete(Nothing, criteria, transaction, String.Empty)
        Return returnValue
    End Function

    ''' <summary>
    ''' A precondition holds: when criteria is Nothing or empty, x_accountbalancing must be
    ''' non-Nothing, because its AccountBalancingId is read to build the key parameter.
    ''' </summary>
    Public Shared Function Delete(ByVal x_accountbalancing As x_AccountBalancing, ByVal criteria As System.String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder

        ' The statement always carries a where clause, so none of these overloads can delete the
        ' whole table unless the criteria itself matches every row.
        sqlCommand.AppendFormat("delete from x_AccountBalancing")

        ' The key path uses a parameter rather than inlining the id. The criteria path inlines
        ' whatever text the caller supplied.
        If [String].IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where AccountBalancingId =  {0}", db.BuildParameterName("AccountBalancingId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If


        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())
        ' The same emptiness test as above decides whether to add the key parameter, so the
        ' parameter exists exactly when the placeholder does.
        If [String].IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountBalancingId"), DbType.Int32, x_accountbalancing.AccountBalancingId)
        End If

        Dim returnValue As Int32
        Try
            If transaction Is Nothing Then
                returnValue = db.ExecuteNonQuery(dbCommand)
            Else
                returnValue = db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
        Return returnValue
    End Function
#End Region

#Region "Select Methods"

    ''' <summary>
    ''' Reads rows with "select *" and maps them through BuildList. Criteria becomes the where
    ''' clause, and a Nothing or empty criteria returns every row in the table.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As System.String, ByVal connectionStringName As String) As List(Of x_AccountBalancing)

        ' Selecting every column matches BuildList, which reads each column by name. A column
        ' removed from the table would make BuildList throw.
        Dim sqlSelect As String = "select * from x_AccountBalancing"
        ' Criteria is appended verbatim. For example, "LotNumber = 3" gives "select * from
        ' x_AccountBalancing where LotNumber = 3".
        If Not [String].IsNullOrEmpty(criteria) Then
            sqlSelect = sqlSelect + " where " + criteria
        End If

        Dim db As Database
        If [String].IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' The reader is cast to DbDataReader because BuildList is typed on that class.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlSelect), DbDataReader)
            Dim returnValue As List(Of x_AccountBalancing) = BuildList(dataReader)
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed in Finally, even if BuildList throws partway, so the reader and
            ' its connection are not left open.
            If dataReader IsNot Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns every row, using the default connection-string name.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_AccountBalancing)

        Dim returnValue As List(Of x_AccountBalancing) = Retrieve(String.Empty, String.Empty)
        Return returnValue
    End Function

    Public Shared Function Retrieve(ByVal criteria As System.String) As List(Of x_AccountBalancing)

        Dim returnValue As List(Of x_AccountBalancing) = Retrieve(criteria, String.Empty)
        Return returnValue
    End Function

    ''' <summary>
    ''' Returns the single row whose key matches, or Nothing when no row matches.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal accountbalancingid As Int32, ByVal connectionStringName As String) As x_AccountBalancing

        ' The integer key is formatted straight into the criteria. For example, 42 produces
        ' "select * from x_AccountBalancing where AccountBalancingId = 42".
        Dim returnValue As List(Of x_AccountBalancing) = Retrieve(String.Format("AccountBalancingId = {0}", accountbalancingid), connectionStringName)
        ' An empty list means the key does not exist. If more than one row matched, only the first
        ' one read would be returned.
        If returnValue.Count = 0 Then
            Return Nothing
        Else
            Return returnValue(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal accountbalancingid As Int32) As x_AccountBalancing

        Dim returnValue As x_AccountBalancing = RetrieveByKey(accountbalancingid, String.Empty)
        Return returnValue
    End Function

#End Region

#Region "Build List Method"
    ''' <summary>
    ''' Turns every remaining row of the reader into one x_AccountBalancing object, keeping the
    ''' reader's row order. The reader must expose all fourteen named columns.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_AccountBalancing)
        Dim result As New List(Of x_AccountBalancing)
        Dim x_accountbalancing As x_AccountBalancing
        ' Read advances one row at a time. When the reader has no rows, the loop never runs and an
        ' empty list is returned.
        While dataReader.Read()
            x_accountbalancing = New x_AccountBalancing()
            ' NULL columns skip the assignment, so the property keeps whatever default a new
            ' x_AccountBalancing gives it. This lets a NULL in the database come back as an unset
            ' property.
            If Not IsDBNull(dataReader("AccountBalancingId")) Then
                x_accountbalancing.AccountBalancingId = CInt(dataReader("AccountBalancingId"))
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                x_accountbalancing.AccountId = CInt(dataReader("AccountId"))
            End If
            If Not IsDBNull(dataReader("AccountHeadId")) Then
                x_accountbalancing.AccountHeadId = CInt(dataReader("AccountHeadId"))
            End If
            If Not IsDBNull(dataReader("AccountNumber")) Then
                x_accountbalancing.AccountNumber = CInt(dataReader("AccountNumber"))
            End If
            If Not IsDBNull(dataReader("Name")) Then
                ' The CInt, CStr, CDec and CDate calls convert the provider's column value to each
                ' property's type. A column whose type cannot convert throws for the whole read.
                x_accountbalancing.Name = CStr(dataReader("Name"))
            End If
            If Not IsDBNull(dataReader("LotNumber")) Then
                x_accountbalancing.LotNumber = CInt(dataReader("LotNumber"))
            End If
            If Not IsDBNull(dataReader("Balance")) Then
                x_accountbalancing.Balance = CDec(dataReader("Balance"))
            End If
            If Not IsDBNull(dataReader("LastTransactionDate")) Then
                x_accountbalancing.LastTransactionDate = CDate(dataReader("LastTransactionDate"))
            End If
            If Not IsDBNull(dataReader("InterestAmount")) Then
                x_accountbalancing.InterestAmount = CDec(dataReader("InterestAmount"))
            End If
            If Not IsDBNull(dataReader("CurrentInterest")) Then
                x_accountbalancing.CurrentInterest = CDec(dataReader("CurrentInterest"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                x_accountbalancing.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                x_accountbalancing.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                x_accountbalancing.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                x_accountbalancing.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If
            result.Add(x_accountbalancing)
        End While
        Return result
    End Function
#End Region

#Region "ToList Method"


    ''' <summary>
    ''' Maps each DataTable row onto a new x_AccountBalancing by matching public property names to
    ''' column names. Every property of the class must have a same-named column in the table.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_AccountBalancing)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim dr As DataRow
        Dim obj As New List(Of x_AccountBalancing)
        Dim x_accountbalancing As New x_AccountBalancing
        ' The property list is fetched once from a throwaway instance and then reused for every
        ' row, since all rows map to the same type.
        Dim pi() As System.Reflection.PropertyInfo = x_accountbalancing.GetType().GetProperties()
        For iCount As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(iCount)
            x_accountbalancing = New x_AccountBalancing()
            For Each p As System.Reflection.PropertyInfo In pi
                ' DBNull becomes Nothing on the property, which only succeeds when the property
                ' type can hold Nothing.
                If dr(p.Name) Is DBNull.Value Then
                    p.SetValue(x_accountbalancing, Nothing, Nothing)
                Else
                    ' The cell value is assigned without conversion, so each column's data type
                    ' must be assignable to its property's type. For example, a decimal column
                    ' feeding an integer property fails here.
                    p.SetValue(x_accountbalancing, dr(p.Name), Nothing)
                End If
            Next
            obj.Add(x_accountbalancing)
        Next
        ' Clearing these locals only drops references and has no effect on the returned list.
        x_accountbalancing = Nothing
        pi = Nothing
        Return obj

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first list item and one row
    ''' per item. This is the reverse of ToListOfObjects.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_accountbalancingList As List(Of x_AccountBalancing)) As DataTable
        ' An empty list returns Nothing instead of a table with columns and no rows.
        If x_accountbalancingList.Count = 0 Then Return Nothing
        Dim dr As DataRow
        ' Column layout comes from the first item's runtime type, so every item in the list is
        ' read through those same properties.
        Dim pi() As System.Reflection.PropertyInfo = x_accountbalancingList(0).GetType().GetProperties()
        Dim dt As New DataTable
        For iCount As Integer = 0 To pi.Length - 1
            'Handling nullable types............
            Dim p As System.Reflection.PropertyInfo = pi(iCount)
            ' A DataColumn cannot have a Nullable type, so generic property types are reduced to
            ' their type argument. Non-generic types are used directly.
            If p.PropertyType.IsGenericType Then
                ' For a Nullable(Of Int32), ToString gives "System.Nullable`1[System.Int32]".
                ' Cutting from "[" and removing the brackets leaves "System.Int32", which
                ' Type.GetType resolves without throwing and ignoring case.
                Dim columnName As DataColumn = New DataColumn(p.Name, Type.GetType(p.PropertyType.ToString().Substring(p.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True))
                dt.Columns.Add(columnName)
            Else
                dt.Columns.Add(New DataColumn(p.Name, p.PropertyType))
            End If
        Next
        For iCount2 As Integer = 0 To x_accountbalancingList.Count - 1
            Dim x_accountbalancing As x_AccountBalancing = x_accountbalancingList(iCount2)
            dr = dt.NewRow()
            For Each p As System.Reflection.PropertyInfo In pi
                ' IIf evaluates both branches, so GetValue runs twice per property. A Nothing
                ' value is stored as DBNull.Value, because a DataRow cell cannot hold Nothing.
                dr(p.Name) = IIf(p.GetValue(x_accountbalancing, Nothing) Is Nothing, DBNull.Value, p.GetValue(x_accountbalancing, Nothing))
            Next
            ' A row is added to the table only after all of its cells are filled.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        pi = Nothing
        Return dt
    End Function
#End Region
End Class
End Namespace
