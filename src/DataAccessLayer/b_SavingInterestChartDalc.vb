#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer

    ''' <summary>
    ''' Shared data-access helpers for the b_SavingInterestChart table. Each operation has several
    ''' convenience overloads that fill in defaults and forward to one full overload. That overload
    ''' picks the database, builds parameterised SQL text, runs it either alone or inside a caller's
    ''' transaction, and then releases the connection. An empty connection string name always means
    ''' ConfigManager.ConnectionStringName. Reads go through a data reader into BuildList, while
    ''' ToListOfObjects and ToDataTable convert between entities and DataTables by reflection, so
    ''' property names must match column names.
    ''' </summary>
    Public Class b_SavingInterestChartDalc


#Region " Insert Methods  "

        ''' <summary>
        ''' Inserts on the default connection without a transaction. The generated key lands in a
        ''' local and is dropped, so callers who need the new key must use an overload with a ByRef
        ''' SavingInterestChartId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart)

            Dim SavingInterestChartId As Integer = 0
            Insert(b_savinginterestchart, Nothing, String.Empty, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Same as the single-argument form, but against the named connection string; the generated
        ''' key is dropped.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal connectionStringName As String)

            Dim SavingInterestChartId As Integer = 0
            Insert(b_savinginterestchart, Nothing, connectionStringName, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Default connection, no transaction. SavingInterestChartId receives the identity value
        ''' the database generated for the new row.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByRef SavingInterestChartId As Integer)

            Insert(b_savinginterestchart, Nothing, String.Empty, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Named connection, no transaction; the generated key is returned through
        ''' SavingInterestChartId.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal connectionStringName As String, ByRef SavingInterestChartId As Integer)

            Insert(b_savinginterestchart, Nothing, connectionStringName, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction. Passing Nothing as the transaction behaves like
        ''' the non-transactional overloads.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction, ByRef SavingInterestChartId As Integer)

            Insert(b_savinginterestchart, transaction, String.Empty, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Transaction plus named connection; the generated key is dropped.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim SavingInterestChartId As Integer = 0
            Insert(b_savinginterestchart, transaction, connectionStringName, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Transaction on the default connection; the generated key is dropped.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction)

            Dim SavingInterestChartId As Integer = 0
            Insert(b_savinginterestchart, transaction, String.Empty, SavingInterestChartId)

        End Sub

        ''' <summary>
        ''' Full insert. All twelve data columns are always listed, so any unset value is written as
        ''' NULL rather than left to a column default. SavingInterestChartId is not inserted; it is
        ''' read back from the identity the database generates and assigned to the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SavingInterestChartId As Integer)

            Dim db As Database
            ' Nothing or an empty name selects the configured default connection, which is why the
            ' shorter overloads can pass String.Empty to mean "default".
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim params As Object
            Dim strSql As New StringBuilder

            strSql.Append("insert into b_SavingInterestChart(")

            ' The column order here must match the order of the placeholders appended below,
            ' because values are matched to columns by position in the VALUES list.
            strSql.Append("[AccountHeadId], [EffectiveFrom], [EffectiveTo], [EntryDate], [InterestRate], [ExtraRateStaff], [ExtraRateSrCz], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [MinimumInterestAmount]")
            strSql.Append(") values( ")

            ' BuildParameterName adds the provider's parameter prefix (for SQL Server, "@"). The
            ' same call is used again when binding, so each placeholder and its parameter always
            ' share one name.
            strSql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("EffectiveFrom"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("EffectiveTo"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("EntryDate"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("ExtraRateStaff"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("ExtraRateSrCz"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            strSql.AppendFormat(", {0}", db.BuildParameterName("MinimumInterestAmount"))
            strSql.Append(")")

            ' The two statements run as one batch whose single scalar result is the new row's key.
            ' scope_identity returns the identity generated in this statement's own scope, so
            ' identities created by triggers on the table are not returned.
            strSql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(strSql.ToString())

            ' Integer and decimal fields only test HasValue. An unset value becomes NULL, and a
            ' set value, including Int32.MinValue or Decimal.MinValue, is stored exactly as given.
            If b_savinginterestchart.AccountHeadId.HasValue Then
                params = b_savinginterestchart.AccountHeadId
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, params)

            ' Date fields also map DateTime.MinValue to NULL, so an entity whose date was left at
            ' MinValue inserts NULL rather than that date.
            If b_savinginterestchart.EffectiveFrom.HasValue AndAlso b_savinginterestchart.EffectiveFrom.Value <> DateTime.MinValue Then
                params = b_savinginterestchart.EffectiveFrom
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, params)

            If b_savinginterestchart.EffectiveTo.HasValue AndAlso b_savinginterestchart.EffectiveTo.Value <> DateTime.MinValue Then
                params = b_savinginterestchart.EffectiveTo
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, params)

            If b_savinginterestchart.EntryDate.HasValue AndAlso b_savinginterestchart.EntryDate.Value <> DateTime.MinValue Then
                params = b_savinginterestchart.EntryDate
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, params)

            If b_savinginterestchart.InterestRate.HasValue Then
                params = b_savinginterestchart.InterestRate
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, params)

            If b_savinginterestchart.ExtraRateStaff.HasValue Then
                params = b_savinginterestchart.ExtraRateStaff
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ExtraRateStaff"), DbType.Decimal, params)

            If b_savinginterestchart.ExtraRateSrCz.HasValue Then
                params = b_savinginterestchart.ExtraRateSrCz
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ExtraRateSrCz"), DbType.Decimal, params)

            If b_savinginterestchart.CreatedBy.HasValue Then
                params = b_savinginterestchart.CreatedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, params)

            If b_savinginterestchart.CreatedOn.HasValue AndAlso b_savinginterestchart.CreatedOn.Value <> DateTime.MinValue Then
                params = b_savinginterestchart.CreatedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, params)

            If b_savinginterestchart.LastModifiedBy.HasValue Then
                params = b_savinginterestchart.LastModifiedBy
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, params)

            If b_savinginterestchart.LastModifiedOn.HasValue AndAlso b_savinginterestchart.LastModifiedOn.Value <> DateTime.MinValue Then
                params = b_savinginterestchart.LastModifiedOn
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, params)

            If b_savinginterestchart.MinimumInterestAmount.HasValue Then
                params = b_savinginterestchart.MinimumInterestAmount
            Else
                params = DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, params)

            ' ExecuteScalar returns the first column of the first row, which here is the
            ' scope_identity value; CInt converts that numeric identity to Integer.
            Try
                If transaction Is Nothing Then
                    SavingInterestChartId = CInt(db.ExecuteScalar(cmd))
                Else
                    ' With a transaction, the command runs on the transaction's connection, which
                    ' the caller owns and must commit or roll back.
                    SavingInterestChartId = CInt(db.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only when no transaction was given. A
                ' transaction's connection stays open so the caller can keep using it and finish
                ' the transaction.
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' Updates by primary key on the default connection without a transaction, and returns the
        ''' number of affected rows.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart) As Integer

            Update = Update(b_savinginterestchart, Nothing, Nothing, String.Empty)


        End Function

        ''' <summary>
        ''' Key-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction) As Integer

            Update = Update(b_savinginterestchart, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Key-based update inside a transaction on the named connection.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Update = Update(b_savinginterestchart, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' criteria replaces the key filter. It is appended as raw SQL after "where", so it can
        ''' touch many rows and must be valid SQL for this table.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal criteria As String) As Integer

            Update = Update(b_savinginterestchart, criteria, Nothing, String.Empty)


        End Function

        ''' <summary>
        ''' Criteria-based update on the named connection, without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Update = Update(b_savinginterestchart, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Criteria-based update inside the caller's transaction.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Update = Update(b_savinginterestchart, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Full update. Only properties that HasValue go into the SET list; they are bound, then
        ''' filtered by the entity's key or by criteria, and the affected row count is returned.
        ''' When no property has a value, it returns 0 without contacting the database.
        ''' </summary>
        Public Shared Function Update(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim strSql As New StringBuilder
            Dim cmd As DbCommand

            ' A comma is added only when the builder already holds an assignment, so the list
            ' never starts with one. Example: with only InterestRate and LastModifiedOn set, the
            ' text becomes "InterestRate = @InterestRate, LastModifiedOn = @LastModifiedOn".
            If b_savinginterestchart.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            ' Unlike Insert, a date holding DateTime.MinValue still enters the SET list. The
            ' binding below turns that value into NULL, which is how a caller clears the column.
            If b_savinginterestchart.EffectiveFrom.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("EffectiveFrom = {0}", db.BuildParameterName("EffectiveFrom"))
            End If

            If b_savinginterestchart.EffectiveTo.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("EffectiveTo = {0}", db.BuildParameterName("EffectiveTo"))
            End If

            If b_savinginterestchart.EntryDate.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("EntryDate = {0}", db.BuildParameterName("EntryDate"))
            End If

            If b_savinginterestchart.InterestRate.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            If b_savinginterestchart.ExtraRateStaff.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ExtraRateStaff = {0}", db.BuildParameterName("ExtraRateStaff"))
            End If

            If b_savinginterestchart.ExtraRateSrCz.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("ExtraRateSrCz = {0}", db.BuildParameterName("ExtraRateSrCz"))
            End If

            If b_savinginterestchart.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If b_savinginterestchart.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If b_savinginterestchart.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If b_savinginterestchart.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If b_savinginterestchart.MinimumInterestAmount.HasValue Then
                If Not String.IsNullOrEmpty(strSql.ToString()) Then
                    strSql.Append(", ")
                End If
                strSql.AppendFormat("MinimumInterestAmount = {0}", db.BuildParameterName("MinimumInterestAmount"))
            End If

            ' No assignments means no statement is run; 0 is returned, the same as when no row
            ' matches.
            If String.IsNullOrEmpty(strSql.ToString()) Then
                Return 0
            End If

            ' SavingInterestChartId never appears in the SET list, so this method cannot change a
            ' row's key.
            If String.IsNullOrEmpty(criteria) Then

                strSql.AppendFormat("  where  SavingInterestChartId = {0}", db.BuildParameterName("SavingInterestChartId"))
            Else
                ' criteria is inserted verbatim. It cannot use the SavingInterestChartId
                ' parameter, because that parameter is bound only when criteria is empty.
                strSql.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is added only now because the comma logic and the empty check above
            ' depend on the builder holding just the assignments. Using the earlier example with
            ' no criteria, the final text is "update b_SavingInterestChart set InterestRate =
            ' @InterestRate, LastModifiedOn = @LastModifiedOn  where  SavingInterestChartId =
            ' @SavingInterestChartId".
            strSql.Insert(0, "update b_SavingInterestChart set ")
            cmd = db.GetSqlStringCommand(strSql.ToString())

            ' Parameters are bound under exactly the same HasValue tests as the SET list, so every
            ' placeholder gets exactly one parameter. Each type's MinValue (Int32.MinValue,
            ' Decimal.MinValue, DateTime.MinValue) writes NULL; any other value is written as
            ' given.
            If b_savinginterestchart.AccountHeadId.HasValue Then
                If b_savinginterestchart.AccountHeadId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, b_savinginterestchart.AccountHeadId)
                End If
            End If

            If b_savinginterestchart.EffectiveFrom.HasValue Then
                If b_savinginterestchart.EffectiveFrom.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EffectiveFrom"), DbType.DateTime, b_savinginterestchart.EffectiveFrom)
                End If
            End If

            If b_savinginterestchart.EffectiveTo.HasValue Then
                If b_savinginterestchart.EffectiveTo.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EffectiveTo"), DbType.DateTime, b_savinginterestchart.EffectiveTo)
                End If
            End If

            If b_savinginterestchart.EntryDate.HasValue Then
                If b_savinginterestchart.EntryDate.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("EntryDate"), DbType.DateTime, b_savinginterestchart.EntryDate)
                End If
            End If

            If b_savinginterestchart.InterestRate.HasValue Then
                If b_savinginterestchart.InterestRate.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, b_savinginterestchart.InterestRate)
                End If
            End If

            If b_savinginterestchart.ExtraRateStaff.HasValue Then
                If b_savinginterestchart.ExtraRateStaff.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraRateStaff"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraRateStaff"), DbType.Decimal, b_savinginterestchart.ExtraRateStaff)
                End If
            End If

            If b_savinginterestchart.ExtraRateSrCz.HasValue Then
                If b_savinginterestchart.ExtraRateSrCz.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraRateSrCz"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("ExtraRateSrCz"), DbType.Decimal, b_savinginterestchart.ExtraRateSrCz)
                End If
            End If

            If b_savinginterestchart.CreatedBy.HasValue Then
                If b_savinginterestchart.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_savinginterestchart.CreatedBy)
                End If
            End If

            If b_savinginterestchart.CreatedOn.HasValue Then
                If b_savinginterestchart.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_savinginterestchart.CreatedOn)
                End If
            End If

            If b_savinginterestchart.LastModifiedBy.HasValue Then
                If b_savinginterestchart.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_savinginterestchart.LastModifiedBy)
                End If
            End If

            If b_savinginterestchart.LastModifiedOn.HasValue Then
                If b_savinginterestchart.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_savinginterestchart.LastModifiedOn)
                End If
            End If

            If b_savinginterestchart.MinimumInterestAmount.HasValue Then
                If b_savinginterestchart.MinimumInterestAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("MinimumInterestAmount"), DbType.Decimal, b_savinginterestchart.MinimumInterestAmount)
                End If
            End If

            ' The key is bound only in the key form, matching the where clause built earlier.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SavingInterestChartId"), DbType.Int32, b_savinginterestchart.SavingInterestChartId)
            End If

            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the affected row count, which becomes the function
                    ' result; 0 means nothing matched the key or the criteria.
                    Update = db.ExecuteNonQuery(cmd)
                Else
                    Update = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes the row whose key equals the entity's SavingInterestChartId, and returns the
        ''' number of rows removed.
        ''' </summary>
        Public Shared Function Delete(ByVal b_savinginterestchart As b_SavingInterestChart) As Integer

            Delete = Delete(b_savinginterestchart, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Key-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction) As Integer

            Delete = Delete(b_savinginterestchart, Nothing, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Key-based delete inside a transaction on the named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Delete = Delete(b_savinginterestchart, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' Deletes every row matching criteria. The entity passed on is Nothing, so criteria must
        ''' be non-empty; otherwise the full overload would read the key from Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            Delete = Delete(Nothing, criteria, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' Criteria-based delete on the named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function

        ''' <summary>
        ''' Criteria-based delete inside the caller's transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Delete = Delete(Nothing, criteria, transaction, String.Empty)

        End Function

        ''' <summary>
        ''' Full delete. It filters by the entity's key when criteria is empty, and otherwise by
        ''' criteria as raw SQL after "where"; it returns the number of rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal b_savinginterestchart As b_SavingInterestChart, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim strSql As New StringBuilder
            Dim cmd As DbCommand

            strSql.AppendFormat("delete from b_SavingInterestChart")
            If String.IsNullOrEmpty(criteria) Then
                strSql.AppendFormat(" where SavingInterestChartId =  {0}", db.BuildParameterName("SavingInterestChartId"))
            Else
                strSql.AppendFormat(" where {0}", criteria)
            End If
            cmd = db.GetSqlStringCommand(strSql.ToString())

            ' Only the key form needs a parameter, and the entity must be non-Nothing here because
            ' its key is read.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SavingInterestChartId"), DbType.Int32, b_savinginterestchart.SavingInterestChartId)
            End If

            Try
                If transaction Is Nothing Then
                    Delete = db.ExecuteNonQuery(cmd)
                Else
                    Delete = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Same rule as in Insert: the connection is left open when a transaction was
                ' passed, so the caller can still commit or roll back.
                If transaction Is Nothing Then
                    If Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region " Retrieve Methods "

        ''' <summary>
        ''' Returns all rows, or only those matching criteria, mapped by BuildList. A query with no
        ''' matches gives an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_SavingInterestChart)

            Dim strSelectSql As String = "select * from b_SavingInterestChart"

            ' criteria is concatenated as raw SQL, so it may refer to any column of the table.
            If Not String.IsNullOrEmpty(criteria) Then
                strSelectSql &= " where " & criteria

            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As DbDataReader = Nothing

            Try

                ' The reader stays tied to its connection until closed, which is why BuildList
                ' consumes it fully inside the Try.
                reader = db.ExecuteReader(CommandType.Text, strSelectSql)
                Return BuildList(reader)

            Catch ex As Exception

                Throw ex

            Finally

                ' Finally runs after the Return above, so the list is already built when the
                ' reader is closed; it also closes the reader if BuildList throws.
                If reader IsNot Nothing Then
                    If Not reader.IsClosed Then
                        reader.Close()
                    End If
                End If

            End Try

        End Function

        ''' <summary>
        ''' Returns every row, using the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of b_SavingInterestChart)

            Retrieve = Retrieve(String.Empty, String.Empty)

        End Function

        ''' <summary>
        ''' Filters by criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of b_SavingInterestChart)

            Retrieve = Retrieve(criteria, String.Empty)

        End Function

        ''' <summary>
        ''' Looks up one row by key through Retrieve, formatting the key into the criteria text; for
        ''' example, 42 gives "SavingInterestChartId = 42". Returns Nothing when no row matches, and
        ''' otherwise the first row.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal savinginterestchartid As Int32, ByVal connectionStringName As String) As b_SavingInterestChart

            Dim collection As List(Of b_SavingInterestChart) = Retrieve(String.Format("SavingInterestChartId = {0}", savinginterestchartid), connectionStringName)
            If collection.Count = 0 Then
                Return Nothing
            Else
                Return collection(0)
            End If

        End Function

        ''' <summary>
        ''' Key lookup on the default connection.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal savinginterestchartid As Int32) As b_SavingInterestChart

            RetrieveByKey = RetrieveByKey(savinginterestchartid, String.Empty)

        End Function
#End Region

#Region " BuildList Methods "

        ''' <summary>
        ''' Maps each reader row to a new entity. Columns are read by name, so the query must return
        ''' all thirteen named columns or the lookup throws. A NULL column leaves that property at
        ''' whatever a new entity starts with.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_SavingInterestChart)

            Dim b_savinginterestchartList As New List(Of b_SavingInterestChart)
            Dim b_savinginterestchart As b_SavingInterestChart

            ' Read moves to the next row and returns False after the last one, so an empty result
            ' skips the loop and returns an empty list.
            Do While dataReader.Read()

                b_savinginterestchart = New b_SavingInterestChart()

                If Not IsDBNull(dataReader("SavingInterestChartId")) Then b_savinginterestchart.SavingInterestChartId = CType(dataReader("SavingInterestChartId"), Int32)
                If Not IsDBNull(dataReader("AccountHeadId")) Then b_savinginterestchart.AccountHeadId = CType(dataReader("AccountHeadId"), Int32)
                If Not IsDBNull(dataReader("EffectiveFrom")) Then b_savinginterestchart.EffectiveFrom = CType(dataReader("EffectiveFrom"), DateTime)
                If Not IsDBNull(dataReader("EffectiveTo")) Then b_savinginterestchart.EffectiveTo = CType(dataReader("EffectiveTo"), DateTime)
                If Not IsDBNull(dataReader("EntryDate")) Then b_savinginterestchart.EntryDate = CType(dataReader("EntryDate"), DateTime)
                If Not IsDBNull(dataReader("InterestRate")) Then b_savinginterestchart.InterestRate = CType(dataReader("InterestRate"), Decimal)
                If Not IsDBNull(dataReader("ExtraRateStaff")) Then b_savinginterestchart.ExtraRateStaff = CType(dataReader("ExtraRateStaff"), Decimal)
                If Not IsDBNull(dataReader("ExtraRateSrCz")) Then b_savinginterestchart.ExtraRateSrCz = CType(dataReader("ExtraRateSrCz"), Decimal)
                If Not IsDBNull(dataReader("CreatedBy")) Then b_savinginterestchart.CreatedBy = CType(dataReader("CreatedBy"), Int32)
                If Not IsDBNull(dataReader("CreatedOn")) Then b_savinginterestchart.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                If Not IsDBNull(dataReader("LastModifiedBy")) Then b_savinginterestchart.LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)
                If Not IsDBNull(dataReader("LastModifiedOn")) Then b_savinginterestchart.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                If Not IsDBNull(dataReader("MinimumInterestAmount")) Then b_savinginterestchart.MinimumInterestAmount = CType(dataReader("MinimumInterestAmount"), Decimal)

                ' Each row gets its own instance, so list items never share state.
                b_savinginterestchartList.Add(b_savinginterestchart)

            Loop

            Return b_savinginterestchartList

        End Function

        ''' <summary>
        ''' Converts DataTable rows to entities by reflection. For each public property, the column
        ''' with the same name is copied, and DBNull becomes Nothing. Every property needs a
        ''' matching column, because indexing a DataRow by an unknown name throws. Returns Nothing,
        ''' not an empty list, when the table has no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_SavingInterestChart)

            Dim b_savinginterestchartList As List(Of b_SavingInterestChart)
            Dim b_savinginterestchart As b_SavingInterestChart
            Dim dr As DataRow
            Dim i As Integer
            Dim Properties() As System.Reflection.PropertyInfo

            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            b_savinginterestchartList = New List(Of b_SavingInterestChart)

            b_savinginterestchart = New b_SavingInterestChart()
            ' The property list is read once, from a throwaway instance, and reused for every row.
            Properties = b_savinginterestchart.GetType().GetProperties()

            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)

                b_savinginterestchart = New b_SavingInterestChart()

                For Each Property_Info As System.Reflection.PropertyInfo In Properties
                    If dr(Property_Info.Name) Is DBNull.Value Then
                        Property_Info.SetValue(b_savinginterestchart, Nothing, Nothing)
                    Else
                        ' The raw column value is handed to SetValue, so it must be assignable to
                        ' the property; for example, a boxed Int32 fits a Nullable(Of Int32)
                        ' property.
                        Property_Info.SetValue(b_savinginterestchart, dr(Property_Info.Name), Nothing)
                    End If
                Next

                b_savinginterestchartList.Add(b_savinginterestchart)
            Next

            ' Clearing the locals has no effect on the returned list.
            b_savinginterestchart = Nothing
            Properties = Nothing
            Return b_savinginterestchartList

        End Function

#End Region

#Region " ToDataTable Method "

        ''' <summary>
        ''' Builds a DataTable with one column per public property of the first item's type and one
        ''' row per item. Nothing values become DBNull, and an empty list returns Nothing rather
        ''' than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_savinginterestchartList As List(Of b_SavingInterestChart)) As DataTable

            Dim b_savinginterestchart As b_SavingInterestChart
            Dim dr As DataRow
            Dim dt As DataTable
            Dim i As Integer
            Dim Properties() As System.Reflection.PropertyInfo

            If b_savinginterestchartList.Count = 0 Then
                Return Nothing
            End If

            Properties = b_savinginterestchartList(0).GetType().GetProperties()

            dt = New DataTable()
            For i = 0 To Properties.Length - 1
                Dim Property_Info As System.Reflection.PropertyInfo
                Property_Info = Properties(i)
                ' DataColumn does not accept Nullable types, so the underlying type is cut out of
                ' the type name. Example: "System.Nullable`1[System.Decimal]" is cut at "[" to
                ' give "[System.Decimal]", and removing the brackets leaves "System.Decimal".
                ' Type.GetType is then called with throwOnError False and ignoreCase True.
                If (Property_Info.PropertyType.IsGenericType) Then
                    dt.Columns.Add(New DataColumn(Property_Info.Name, Type.GetType(Property_Info.PropertyType.ToString().Substring(Property_Info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(Property_Info.Name, Property_Info.PropertyType))
                End If

            Next
            ' Every item is read with the first item's PropertyInfo list, so all items must have
            ' that same runtime type.
            For i = 0 To b_savinginterestchartList.Count - 1
                b_savinginterestchart = b_savinginterestchartList(i)
                dr = dt.NewRow()
                For Each Property_Info As System.Reflection.PropertyInfo In Properties
                    ' A property holding Nothing is stored as DBNull.Value, because a DataRow
                    ' holds DBNull, not Nothing, for missing values.
                    If Property_Info.GetValue(b_savinginterestchart, Nothing) Is Nothing Then
                        dr(Property_Info.Name) = DBNull.Value
                    Else
                        dr(Property_Info.Name) = Property_Info.GetValue(b_savinginterestchart, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next

            dr = Nothing
            Properties = Nothing

            Return dt
        End Function

#End Region

    End Class

End Namespace
