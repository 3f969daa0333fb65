Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports System.Text


Namespace DataAccessLayer


    ''' <summary>
    ''' This class is Data Access Layer
    ''' </summary>
    Public Class x_CashInHandLedgerDalc

#Region "Insert Method"

        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>

        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger)

            ' A literal 0 is passed for the ByRef key, so the generated identity is discarded. Use
            ' an overload that takes CashInHandLedgerId to get the new key.
            Insert(x_cashinhandledger, Nothing, String.Empty, 0)

        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>

        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal connectionStringName As String)

            Insert(x_cashinhandledger, Nothing, connectionStringName, 0)

        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByRef CashInHandLedgerId As Integer)

            Insert(x_cashinhandledger, Nothing, String.Empty, CashInHandLedgerId)


        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>

        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal connectionStringName As String, ByRef CashInHandLedgerId As Integer)

            Insert(x_cashinhandledger, Nothing, connectionStringName, CashInHandLedgerId)


        End Sub

        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction, ByRef CashInHandLedgerId As Integer)

            Insert(x_cashinhandledger, transaction, String.Empty, CashInHandLedgerId)

        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            ' No key variable is given, so 0 is passed and the generated identity is not returned.
            Insert(x_cashinhandledger, transaction, connectionStringName, 0)
        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction)

            Insert(x_cashinhandledger, transaction, String.Empty, 0)

        End Sub
        ''' <summary>
        ''' This method inserts a record into the x_CashInHandLedger table
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be inserted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Sub Insert(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CashInHandLedgerId As Integer)


            ' get the database object
            Dim db As Database
            ' An empty or Nothing name falls back to the default
            ' ConfigManager.ConnectionStringName, so every overload without a name uses that
            ' database.
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim cmd As DbCommand

            Dim primaryKeyValue As Object

            Dim sql As New StringBuilder

            sql.Append("insert into x_CashInHandLedger(")
            ' CashInHandLedgerId and ClosingBalance are not in this list. The key comes from the
            ' database, and ClosingBalance is only ever read back in BuildList.
            sql.Append("[OrgElementId], [CashInHandLedgerDate], [OpeningBalance], [DebitAmount], [CreditAmount], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sql.Append(") values( ")
            sql.Append(String.Format("{0}", db.BuildParameterName("OrgElementId")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("CashInHandLedgerDate")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("OpeningBalance")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("DebitAmount")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("CreditAmount")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedBy")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("CreatedOn")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedBy")))

            sql.Append(String.Format(", {0}", db.BuildParameterName("LastModifiedOn")))

            sql.Append(")")
            ' The identity query runs in the same batch, so ExecuteScalar returns the key
            ' generated for this insert and not the return value of the insert.
            sql.Append(" select scope_identity()")
            cmd = db.GetSqlStringCommand(sql.ToString())

            If x_cashinhandledger.OrgElementId.HasValue Then
                ' This variable holds each column value in turn, not only the key. A Nothing field
                ' is sent as DBNull, so the insert stores NULL for it.
                primaryKeyValue = x_cashinhandledger.OrgElementId
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, primaryKeyValue)


            If x_cashinhandledger.CashInHandLedgerDate.HasValue AndAlso x_cashinhandledger.CashInHandLedgerDate.Value <> DateTime.MinValue Then
                primaryKeyValue = x_cashinhandledger.CashInHandLedgerDate
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CashInHandLedgerDate"), DbType.DateTime, primaryKeyValue)


            If x_cashinhandledger.OpeningBalance.HasValue Then
                primaryKeyValue = x_cashinhandledger.OpeningBalance
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, primaryKeyValue)


            If x_cashinhandledger.DebitAmount.HasValue Then
                primaryKeyValue = x_cashinhandledger.DebitAmount
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("DebitAmount"), DbType.Decimal, primaryKeyValue)


            If x_cashinhandledger.CreditAmount.HasValue Then
                primaryKeyValue = x_cashinhandledger.CreditAmount
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreditAmount"), DbType.Decimal, primaryKeyValue)


            If x_cashinhandledger.CreatedBy.HasValue Then
                primaryKeyValue = x_cashinhandledger.CreatedBy
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, primaryKeyValue)


            If x_cashinhandledger.CreatedOn.HasValue AndAlso x_cashinhandledger.CreatedOn.Value <> DateTime.MinValue Then
                primaryKeyValue = x_cashinhandledger.CreatedOn
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, primaryKeyValue)


            If x_cashinhandledger.LastModifiedBy.HasValue Then
                primaryKeyValue = x_cashinhandledger.LastModifiedBy
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, primaryKeyValue)


            If x_cashinhandledger.LastModifiedOn.HasValue AndAlso x_cashinhandledger.LastModifiedOn.Value <> DateTime.MinValue Then
                primaryKeyValue = x_cashinhandledger.LastModifiedOn
            Else
                primaryKeyValue = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, primaryKeyValue)

            ' execute sql
            Try
                If transaction Is Nothing Then
                    ' The identity comes back as a numeric value and CInt narrows it to Integer.
                    ' It is written to the ByRef argument, so callers read the new key from the
                    ' variable they passed in.
                    CashInHandLedgerId = CInt(db.ExecuteScalar(cmd))
                Else
                    CashInHandLedgerId = CInt(db.ExecuteScalar(cmd, transaction))
                End If


            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when this method opened it. Under a transaction,
                ' the caller owns the connection and must commit or roll back and then close it.
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Method"
        ''' <summary>
        ''' This method updates a record in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>

        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger) As Integer

            ' Nothing criteria means the single row whose CashInHandLedgerId equals the object's
            ' key is updated. The return value is the number of rows affected, and 0 means no row
            ' had that key.
            Update = Update(x_cashinhandledger, Nothing, Nothing, String.Empty)

        End Function
        ''' <summary>
        ''' This method updates a record in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction) As Integer

            ' Nothing is passed for criteria so that the row is matched on the object's key inside
            ' the given transaction.
            Update = Update(x_cashinhandledger, Nothing, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' This method updates a record in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Update = Update(x_cashinhandledger, Nothing, transaction, connectionStringName)

        End Function
        ''' <summary>
        ''' This method updates records in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to update</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal criteria As String) As Integer

            Update = Update(x_cashinhandledger, criteria, Nothing, String.Empty)

        End Function
        ''' <summary>
        ''' This method updates records in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to update</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Update = Update(x_cashinhandledger, criteria, Nothing, connectionStringName)

        End Function
        ''' <summary>
        ''' This method updates records in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to update</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Update = Update(x_cashinhandledger, criteria, transaction, String.Empty)

        End Function


        ''' <summary>
        ''' This method updates records in the x_CashInHandLedger table.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be udapted</param>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to update</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Update(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' get the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim cmd As DbCommand


            Dim sql As New StringBuilder


            ' Only fields that have a value become assignments, so a field left as Nothing keeps
            ' its stored column value. If no field has a value, no statement is sent and 0
            ' is returned.
            If x_cashinhandledger.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("OrgElementId = {0}", db.BuildParameterName("OrgElementId")))
            End If

            If x_cashinhandledger.CashInHandLedgerDate.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("CashInHandLedgerDate = {0}", db.BuildParameterName("CashInHandLedgerDate")))
            End If

            If x_cashinhandledger.OpeningBalance.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("OpeningBalance = {0}", db.BuildParameterName("OpeningBalance")))
            End If

            If x_cashinhandledger.DebitAmount.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("DebitAmount = {0}", db.BuildParameterName("DebitAmount")))
            End If

            If x_cashinhandledger.CreditAmount.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("CreditAmount = {0}", db.BuildParameterName("CreditAmount")))
            End If

            If x_cashinhandledger.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("CreatedBy = {0}", db.BuildParameterName("CreatedBy")))
            End If

            If x_cashinhandledger.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("CreatedOn = {0}", db.BuildParameterName("CreatedOn")))
            End If

            If x_cashinhandledger.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy")))
            End If

            If x_cashinhandledger.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sql.ToString) Then
                    sql.Append(", ")
                End If
                sql.Append(String.Format("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn")))
            End If

            If sql.Length = 0 Then
                Return 0
            End If

            ' With no criteria the row is matched by CashInHandLedgerId from the object. With
            ' criteria, the text is appended unchanged after "where" and may match many rows, and
            ' the key parameter is not added.
            If (String.IsNullOrEmpty(criteria)) Then
                sql.Append("  where  CashInHandLedgerId = " & db.BuildParameterName("CashInHandLedgerId"))
            Else
                sql.Append(String.Format(" where {0}", criteria))
            End If

            ' The prefix is inserted only after all assignments are built, because each column's
            ' comma test relies on the builder being empty before the first assignment. Prepending
            ' it earlier would put a comma straight after "set".
            sql.Insert(0, "update x_CashInHandLedger set ")
            cmd = db.GetSqlStringCommand(sql.ToString())

            If x_cashinhandledger.OrgElementId.HasValue Then
                ' Int32.MinValue marks a field to be set to NULL. Nothing leaves the column
                ' untouched, and MinValue clears it.
                If x_cashinhandledger.OrgElementId.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, x_cashinhandledger.OrgElementId)
                End If
            End If


            If x_cashinhandledger.CashInHandLedgerDate.HasValue Then
                ' Date.MinValue marks this column to be set to NULL, because a Nothing date is
                ' skipped entirely in the set list.
                If x_cashinhandledger.CashInHandLedgerDate.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CashInHandLedgerDate"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CashInHandLedgerDate"), DbType.DateTime, x_cashinhandledger.CashInHandLedgerDate)
                End If
            End If

            If x_cashinhandledger.OpeningBalance.HasValue Then
                ' Decimal.MinValue marks this column to be set to NULL. Any other value, including
                ' zero, is stored as given.
                If x_cashinhandledger.OpeningBalance.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("OpeningBalance"), DbType.Decimal, x_cashinhandledger.OpeningBalance)
                End If
            End If

            If x_cashinhandledger.DebitAmount.HasValue Then
                If x_cashinhandledger.DebitAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("DebitAmount"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("DebitAmount"), DbType.Decimal, x_cashinhandledger.DebitAmount)
                End If
            End If

            If x_cashinhandledger.CreditAmount.HasValue Then
                If x_cashinhandledger.CreditAmount.Value = Decimal.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreditAmount"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreditAmount"), DbType.Decimal, x_cashinhandledger.CreditAmount)
                End If
            End If

            If x_cashinhandledger.CreatedBy.HasValue Then
                If x_cashinhandledger.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_cashinhandledger.CreatedBy)
                End If
            End If

            If x_cashinhandledger.CreatedOn.HasValue Then
                If x_cashinhandledger.CreatedOn.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashinhandledger.CreatedOn)
                End If
            End If

            If x_cashinhandledger.LastModifiedBy.HasValue Then
                If x_cashinhandledger.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashinhandledger.LastModifiedBy)
                End If
            End If

            If x_cashinhandledger.LastModifiedOn.HasValue Then
                If x_cashinhandledger.LastModifiedOn.Value = Date.MinValue Then
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashinhandledger.LastModifiedOn)
                End If
            End If

            ' This must mirror the where choice above. A key parameter without its placeholder, or
            ' a placeholder without its parameter, makes the command fail.
            If (String.IsNullOrEmpty(criteria)) Then
                db.AddInParameter(cmd, db.BuildParameterName("CashInHandLedgerId"), DbType.Int32, x_cashinhandledger.CashInHandLedgerId)
            End If
            ' execute sql
            Try
                If transaction Is Nothing Then
                    ' This returns the affected row count. With criteria it can be any number,
                    ' including 0.
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try


        End Function
#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' This method deletes a record from the x_CashInHandLedger table by a composite primary key.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be deleted</param>
        Public Shared Function Delete(ByVal x_cashinhandledger As x_CashInHandLedger) As Integer
            Return Delete(x_cashinhandledger, Nothing, Nothing, String.Empty)

        End Function

        ''' <summary>
        ''' This method deletes a record from the x_CashInHandLedger table by a composite primary key.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be deleted</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Delete(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction) As Integer
            Return Delete(x_cashinhandledger, Nothing, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' This method deletes a record from the x_CashInHandLedger table by a composite primary key.
        ''' </summary>
        ''' <param name="x_cashinhandledger">A x_CashInHandLedger object having original data to be deleted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Delete(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(x_cashinhandledger, Nothing, transaction, connectionStringName)

        End Function

        ''' <summary>
        ''' This method deletes records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be deleted</param>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            ' No ledger object is needed here, because the criteria alone decide which rows go.
            Return Delete(Nothing, criteria, Nothing, String.Empty)

        End Function
        ''' <summary>
        ''' This method deletes records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be deleted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)

        End Function
        ''' <summary>
        ''' This method deletes records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be deleted</param>
        ''' <param name="transaction">A transaction to execute under</param>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)

        End Function
        ''' <summary>
        ''' This method deletes records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be deleted</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        ''' <param name="transaction">A transaction to execute under</param>

        Public Shared Function Delete(ByVal x_cashinhandledger As x_CashInHandLedger, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' get the database object
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sql As New StringBuilder
            ' The empty argument array makes this append the text as it stands.
            sql.AppendFormat("delete from x_CashInHandLedger", New Object() {})
            ' Without criteria the object supplies the key, so it must not be Nothing. The
            ' criteria overloads pass Nothing for the object and depend on criteria being
            ' non-empty.
            If String.IsNullOrEmpty(criteria) Then
                sql.AppendFormat(" where CashInHandLedgerId =  {0}", db.BuildParameterName("CashInHandLedgerId"))
            Else
                ' The criteria text is used as the whole where condition. Every matching row is
                ' deleted, and the count is returned.
                sql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sql.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("CashInHandLedgerId"), DbType.Int32, x_cashinhandledger.CashInHandLedgerId)
            End If
            ' execute sql
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(cmd)
                Else
                    Return db.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If Not cmd.Connection Is Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

#End Region

#Region "Retrieve Methods"

        ''' <summary>
        ''' This method retrieves records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be retrieved</param>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CashInHandLedger)

            ' get the database object
            Dim db As Database
            Dim dr As DbDataReader
            ' The query selects every column because BuildList reads each field by column name. A
            ' missing column in the table makes reading fail.
            Dim sql As StringBuilder = New StringBuilder("select * from x_CashInHandLedger")
            ' Empty criteria returns every row in the table.
            If (Not String.IsNullOrEmpty(criteria)) Then
                sql.Append((" where " + criteria))
            End If

            If String.IsNullOrEmpty(connectionStringName) = True Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dr = Nothing
            Try
                dr = CType(db.ExecuteReader(CommandType.Text, sql.ToString()), DbDataReader)
                Return BuildList(dr)

            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is closed whether building the list succeeds or throws.
                If (Not dr Is Nothing) Then
                    If (Not dr.IsClosed) Then
                        dr.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' This method retrieves records from the x_CashInHandLedger table.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of x_CashInHandLedger)
            Return Retrieve(String.Empty, String.Empty)
        End Function
        ''' <summary>
        ''' This method retrieves records from the x_CashInHandLedger table according to a specified criteria.
        ''' </summary>
        ''' <param name="criteria">A formatted SQL WHERE clauses that identify records to be retrieved</param>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CashInHandLedger)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' This method retrieves a record from the x_CashInHandLedger table by a composite primary key .
        ''' </summary>
        ''' <param name="connectionStringName">A  TSConfig ConnectionStringName to use for data source</param>
        Public Shared Function RetrieveByKey(ByVal cashinhandledgerid As Integer, ByVal connectionStringName As String) As x_CashInHandLedger
            ' The key is an Integer, so it is formatted into the criteria without quotes.
            Dim x_cashinhandledgerList As List(Of x_CashInHandLedger) = Retrieve(String.Format("CashInHandLedgerId = {0}", cashinhandledgerid), connectionStringName)
            ' Nothing is returned when no row matches. When several rows match, only the first is
            ' returned.
            If x_cashinhandledgerList.Count = 0 Then
                Return Nothing
            End If
            Return x_cashinhandledgerList(0)
        End Function
        ''' <summary>
        ''' This method retrieves a record from the x_CashInHandLedger table by a composite primary key .
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal cashinhandledgerid As Integer) As x_CashInHandLedger
            Return RetrieveByKey(cashinhandledgerid, String.Empty)
        End Function


#End Region

#Region "BuildList Method"
        ''' <summary>
        ''' The caller opens and closes the reader, and this method only walks it forward once.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CashInHandLedger)
            Dim x_cashinhandledgerList As List(Of x_CashInHandLedger) = New List(Of x_CashInHandLedger)
            While dataReader.Read
                Dim x_cashinhandledger As x_CashInHandLedger = New x_CashInHandLedger

                ' A DBNull column leaves the property at its default value on the new object.
                If Not IsDBNull(dataReader("CashInHandLedgerId")) Then
                    x_cashinhandledger.CashInHandLedgerId = CType(dataReader("CashInHandLedgerId"), Integer)
                End If


                If Not IsDBNull(dataReader("OrgElementId")) Then
                    x_cashinhandledger.OrgElementId = CType(dataReader("OrgElementId"), Integer)
                End If


                If Not IsDBNull(dataReader("CashInHandLedgerDate")) Then
                    x_cashinhandledger.CashInHandLedgerDate = CType(dataReader("CashInHandLedgerDate"), Date)
                End If


                If Not IsDBNull(dataReader("OpeningBalance")) Then
                    x_cashinhandledger.OpeningBalance = CType(dataReader("OpeningBalance"), Decimal)
                End If


                If Not IsDBNull(dataReader("DebitAmount")) Then
                    x_cashinhandledger.DebitAmount = CType(dataReader("DebitAmount"), Decimal)
                End If


                If Not IsDBNull(dataReader("CreditAmount")) Then
                    x_cashinhandledger.CreditAmount = CType(dataReader("CreditAmount"), Decimal)
                End If


                ' ClosingBalance is filled here even though Insert and Update never write it.
                If Not IsDBNull(dataReader("ClosingBalance")) Then
                    x_cashinhandledger.ClosingBalance = CType(dataReader("ClosingBalance"), Decimal)
                End If


                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_cashinhandledger.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If


                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_cashinhandledger.CreatedOn = CType(dataReader("CreatedOn"), Date)
                End If


                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_cashinhandledger.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If


                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_cashinhandledger.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
                End If


                x_cashinhandledgerList.Add(x_cashinhandledger)

            End While
            Return x_cashinhandledgerList
        End Function
#End Region

#Region "ToListOfObjects"
        ''' <summary>
        ''' converts whole DataTable to List of x_CashInHandLedger.
        ''' </summary>
        ''' <param name="dt">The datatable to convert</param>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CashInHandLedger)
            ' An empty table gives Nothing, not an empty list, so callers must test for Nothing
            ' before using Count or For Each.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim objList As New List(Of x_CashInHandLedger)
                Dim row As DataRow
                ' This first instance exists only to get the property list. A fresh object is
                ' created for each row below.
                Dim x_cashinhandledger As New x_CashInHandLedger
                Dim objProps As PropertyInfo() = x_cashinhandledger.GetType.GetProperties
                For rowIndex As Integer = 0 To dt.Rows.Count - 1
                    row = dt.Rows(rowIndex)
                    x_cashinhandledger = New x_CashInHandLedger

                    For Each pinfo As PropertyInfo In objProps
                        ' Every public property name must exist as a column in the table, or the
                        ' row lookup throws. Column values must already match the property types,
                        ' because SetValue does not convert them.
                        If row(pinfo.Name) Is DBNull.Value Then
                            pinfo.SetValue(x_cashinhandledger, Nothing, Nothing)
                        Else
                            pinfo.SetValue(x_cashinhandledger, row(pinfo.Name), Nothing)
                        End If
                    Next

                    objList.Add(x_cashinhandledger)
                Next

                x_cashinhandledger = Nothing
                objProps = Nothing
                Return objList
            End If
        End Function
#End Region

#Region "ToDataTable"
        ''' <summary>
        ''' converts whole List of x_CashInHandLedger to DataTable.
        ''' </summary>
        ''' <param name="x_cashinhandledgerList">The x_CashInHandLedger list</param>
        Public Shared Function ToDataTable(ByVal x_cashinhandledgerList As List(Of x_CashInHandLedger)) As DataTable
            ' An empty list gives Nothing rather than an empty table.
            If x_cashinhandledgerList.Count = 0 Then
                Return Nothing
            Else
                ' Columns come from the runtime type of the first element, so every element must
                ' share that type.
                Dim objProps As PropertyInfo() = x_cashinhandledgerList(0).GetType.GetProperties
                Dim dt As New DataTable
                For Each pinfo As PropertyInfo In objProps
                    'if its nullable type then get name of its basic type
                    If pinfo.PropertyType.IsGenericType Then
                        ' DataColumn does not accept Nullable types, so the inner type name is cut
                        ' out of the type's text. For example, "System.Nullable`1[System.Int32]"
                        ' is cut from "[" to "[System.Int32]", and removing the brackets leaves
                        ' "System.Int32". GetType is called with throwOnError False and ignoreCase
                        ' True.
                        dt.Columns.Add(New System.Data.DataColumn(pinfo.Name, System.Type.GetType _
                                                           (pinfo.PropertyType.ToString.Substring _
                                                           (pinfo.PropertyType.ToString.IndexOf("[")). _
                                                           Replace("[", "").Replace("]", ""), False, True)))
                        'if not nullable type then go the way usual
                    Else
                        dt.Columns.Add(New System.Data.DataColumn(pinfo.Name, pinfo.PropertyType))
                    End If
                Next

                Dim dr As DataRow
                Dim objProperty As PropertyInfo
                Dim x_cashinhandledger As x_CashInHandLedger
                For indexCounter As Integer = 0 To x_cashinhandledgerList.Count - 1
                    x_cashinhandledger = x_cashinhandledgerList(indexCounter)
                    ' NewRow only shapes the row to the table's columns. The row joins the table
                    ' only when Rows.Add is called.
                    dr = dt.NewRow()
                    For Each objProperty In objProps
                        ' A property that is Nothing becomes DBNull, because a DataRow cell cannot
                        ' hold Nothing.
                        If objProperty.GetValue(x_cashinhandledger, Nothing) Is Nothing Then
                            dr(objProperty.Name) = DBNull.Value
                        Else
                            dr(objProperty.Name) = objProperty.GetValue(x_cashinhandledger, Nothing)
                        End If
                    Next
                    dt.Rows.Add(dr)
                Next
                dr = Nothing
                objProps = Nothing
                Return dt
            End If
        End Function
#End Region

    End Class

End Namespace
