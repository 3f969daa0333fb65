Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model

Namespace DataAccessLayer
    ''' <summary>
    ''' Static data-access helpers for the c_SecuritySuritySalary table. Every public overload
    ''' funnels into one worker per operation (Insert, Update, Delete, Retrieve). Each worker picks
    ''' a database from a connection string name, builds parameterised SQL text, and runs it either
    ''' on its own connection or inside a transaction the caller supplies. Rows read back become
    ''' c_SecuritySuritySalary objects, and two reflection helpers convert between lists of those
    ''' objects and DataTables.
    ''' </summary>
    Public Class c_SecuritySuritySalaryDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts with the default connection and no transaction. The generated key lands in a
        ''' local and is discarded, so callers that need the new id should use an overload with a
        ''' ByRef SecuritySuritySalaryId.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary)
            Dim SecuritySuritySalaryId As Integer = 0
            Insert(c_securitysuritysalary, Nothing, String.Empty, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Same as the default insert but against the named connection string; an empty name falls
        ''' back to the default inside the worker.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal connectionStringName As String)
            Dim SecuritySuritySalaryId As Integer = 0
            Insert(c_securitysuritysalary, Nothing, connectionStringName, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Default connection, no transaction; SecuritySuritySalaryId receives the identity value
        ''' the insert produced.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByRef SecuritySuritySalaryId As Integer)
            Insert(c_securitysuritysalary, Nothing, String.Empty, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Named connection, no transaction, with the new key returned through
        ''' SecuritySuritySalaryId.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal connectionStringName As String, ByRef SecuritySuritySalaryId As Integer)
            Insert(c_securitysuritysalary, Nothing, connectionStringName, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Runs the insert inside the given transaction and returns the new key; the caller keeps
        ''' ownership of the transaction and its connection.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction, ByRef SecuritySuritySalaryId As Integer)
            Insert(c_securitysuritysalary, transaction, String.Empty, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Transaction plus named connection; the generated key is not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim SecuritySuritySalaryId As Integer = 0
            Insert(c_securitysuritysalary, transaction, connectionStringName, SecuritySuritySalaryId)
        End Sub
        ''' <summary>
        ''' Transaction on the default connection; the generated key is not returned.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction)
            Dim SecuritySuritySalaryId As Integer = 0
            Insert(c_securitysuritysalary, transaction, String.Empty, SecuritySuritySalaryId)
        End Sub

        ''' <summary>
        ''' Worker for all Insert overloads. It writes every column except the identity key and
        ''' returns the new key through the ByRef argument. Unlike Update, an unset field is
        ''' inserted as NULL rather than skipped. The column list and the parameter list therefore
        ''' always hold the same ten entries in the same order.
        ''' </summary>
        Public Shared Sub Insert(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SecuritySuritySalaryId As Integer)
            Dim database As Database
            ' Nothing or an empty name selects ConfigManager.ConnectionStringName. Any other value
            ' must name a configured connection string, or DatabaseFactory.CreateDatabase fails.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sqlCommandText As New StringBuilder()

            ' The column order here must match the VALUES list built below. The identity key is
            ' left out so the server generates it.
            sqlCommandText.Append("insert into c_SecuritySuritySalary(")
            sqlCommandText.Append("[AccountId], [Employeer], [TotalEmolument], [Deduction], [TakeHomeSalary], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [Remarks]")
            sqlCommandText.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, so on SQL Server
            ' "AccountId" becomes "@AccountId". The same call is used when adding parameters
            ' below, which keeps placeholder and parameter names identical.
            sqlCommandText.AppendFormat("{0}", database.BuildParameterName("AccountId"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("Employeer"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("TotalEmolument"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("Deduction"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("TakeHomeSalary"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("CreatedBy"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("CreatedOn"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("LastModifiedBy"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("LastModifiedOn"))
            sqlCommandText.AppendFormat(",{0}", database.BuildParameterName("Remarks"))
            sqlCommandText.Append(")")
            ' scope_identity() returns the identity value this insert created in the current
            ' scope, and ExecuteScalar reads it back as the new key. This ties the statement to
            ' SQL Server.
            sqlCommandText.Append(" select scope_identity()")

            sqlCommand = database.GetSqlStringCommand(sqlCommandText.ToString())
            ' Reused for each column in turn. Every branch below assigns it before it is passed
            ' on, so no value carries over from one column to the next.
            Dim objInsert As Object


            ' A Nullable without a value is sent as DBNull, so the column is stored as NULL.
            If (c_securitysuritysalary.AccountId.HasValue) Then

                objInsert = c_securitysuritysalary.AccountId

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, objInsert)

            ' Strings are checked only for Nothing. An empty string is stored as an empty string,
            ' not NULL.
            If (Not c_securitysuritysalary.Employeer Is Nothing) Then

                objInsert = c_securitysuritysalary.Employeer

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("Employeer"), DbType.String, objInsert)

            ' The money fields follow the same HasValue rule. Decimal.MinValue has no special
            ' meaning on insert and is stored as that number.
            If (c_securitysuritysalary.TotalEmolument.HasValue) Then

                objInsert = c_securitysuritysalary.TotalEmolument

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("TotalEmolument"), DbType.Decimal, objInsert)

            If (c_securitysuritysalary.Deduction.HasValue) Then

                objInsert = c_securitysuritysalary.Deduction

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("Deduction"), DbType.Decimal, objInsert)

            If (c_securitysuritysalary.TakeHomeSalary.HasValue) Then

                objInsert = c_securitysuritysalary.TakeHomeSalary

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("TakeHomeSalary"), DbType.Decimal, objInsert)

            ' The audit ids follow the same rule. An Integer.MinValue id is inserted as that
            ' number, unlike in Update where it means NULL.
            If (c_securitysuritysalary.CreatedBy.HasValue) Then

                objInsert = c_securitysuritysalary.CreatedBy

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, objInsert)

            ' Dates also treat DateTime.MinValue as "no date", so a CreatedOn of MinValue is
            ' inserted as NULL instead of that date.
            If (c_securitysuritysalary.CreatedOn.HasValue AndAlso c_securitysuritysalary.CreatedOn.Value <> DateTime.MinValue) Then

                objInsert = c_securitysuritysalary.CreatedOn

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, objInsert)

            If (c_securitysuritysalary.LastModifiedBy.HasValue) Then

                objInsert = c_securitysuritysalary.LastModifiedBy

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, objInsert)

            ' Same MinValue-as-NULL rule as CreatedOn.
            If (c_securitysuritysalary.LastModifiedOn.HasValue AndAlso c_securitysuritysalary.LastModifiedOn.Value <> DateTime.MinValue) Then

                objInsert = c_securitysuritysalary.LastModifiedOn

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, objInsert)

            ' Nothing becomes NULL, while any string, including an empty one, is stored as given.
            If (Not c_securitysuritysalary.Remarks Is Nothing) Then

                objInsert = c_securitysuritysalary.Remarks

            Else

                objInsert = DBNull.Value

            End If

            database.AddInParameter(sqlCommand, database.BuildParameterName("Remarks"), DbType.String, objInsert)

            Try
                ' Without a transaction, the database object opens its own connection. With a
                ' transaction, the command runs on the transaction's connection and joins its unit
                ' of work.
                If (transaction Is Nothing) Then
                    ' CInt converts the numeric scope_identity() result to Integer. It throws if
                    ' the scalar comes back as DBNull.
                    SecuritySuritySalaryId = CInt(database.ExecuteScalar(sqlCommand))
                Else
                    SecuritySuritySalaryId = CInt(database.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Closes only a connection this method owned. When a transaction was passed, its
                ' connection stays open for the caller to commit or roll back.
                If (transaction Is Nothing) Then If (sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then sqlCommand.Connection.Close()
            End Try
        End Sub


#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates the row whose key is the object's SecuritySuritySalaryId, using the default
        ''' connection and no transaction. Returns the number of affected rows.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, Nothing, Nothing, String.Empty)
            Return resultUpdate
        End Function
        ''' <summary>
        ''' Key-based update inside the given transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, Nothing, transaction, String.Empty)
            Return resultUpdate
        End Function
        ''' <summary>
        ''' Key-based update inside the given transaction against the named connection.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, Nothing, transaction, connectionStringName)
            Return resultUpdate
        End Function
        ''' <summary>
        ''' Updates every row matching criteria, a raw SQL WHERE fragment placed verbatim after
        ''' "where". The object's key is not used.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal criteria As String) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, criteria, Nothing, String.Empty)
            Return resultUpdate
        End Function
        ''' <summary>
        ''' Criteria-based update against the named connection, without a transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, criteria, Nothing, connectionStringName)
            Return resultUpdate
        End Function

        ''' <summary>
        ''' Criteria-based update inside the given transaction.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim resultUpdate As Integer = Update(c_securitysuritysalary, criteria, transaction, String.Empty)
            Return resultUpdate
        End Function

        ''' <summary>
        ''' Worker for all Update overloads. Only fields that hold a value (non-Nothing strings,
        ''' Nullables with HasValue) appear in the SET clause, so unset fields keep their stored
        ''' values. To clear a numeric or date column, a caller assigns that type's MinValue, which
        ''' is sent as DBNull. Returns the affected row count, or 0 without running anything when no
        ''' field is set.
        ''' </summary>
        Public Shared Function Update(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim sqlCommand As DbCommand
            Dim sqlCommandText As New StringBuilder()


            ' The SET list is built first, in an empty builder. A comma is added only when
            ' something is already present, so the first assignment has no leading comma. These
            ' checks must mirror the parameter checks below one for one, or the SQL will name a
            ' parameter that was never added.
            If (c_securitysuritysalary.AccountId.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
            End If

            If (Not c_securitysuritysalary.Employeer Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("Employeer = {0}", database.BuildParameterName("Employeer"))
            End If

            If (c_securitysuritysalary.TotalEmolument.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("TotalEmolument = {0}", database.BuildParameterName("TotalEmolument"))
            End If

            If (c_securitysuritysalary.Deduction.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("Deduction = {0}", database.BuildParameterName("Deduction"))
            End If

            If (c_securitysuritysalary.TakeHomeSalary.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("TakeHomeSalary = {0}", database.BuildParameterName("TakeHomeSalary"))
            End If

            If (c_securitysuritysalary.CreatedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If

            ' Unlike Insert, CreatedOn is included whenever it has a value, even MinValue. That
            ' case is turned into NULL when the parameter is added below.
            If (c_securitysuritysalary.CreatedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If

            If (c_securitysuritysalary.LastModifiedBy.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If

            If (c_securitysuritysalary.LastModifiedOn.HasValue) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            If (Not c_securitysuritysalary.Remarks Is Nothing) Then
                If Not String.IsNullOrEmpty(sqlCommandText.ToString()) Then
                    sqlCommandText.Append(", ")
                End If
                sqlCommandText.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
            End If

            ' Nothing to set means an early return of 0. The criteria and key are then never used
            ' and no statement reaches the database.
            If sqlCommandText.Length = 0 Then
                Return 0
            End If

            ' Example: with only AccountId = 5 and Remarks = "x" set and no criteria, SQL Server
            ' gets "update c_SecuritySuritySalary set AccountId = @AccountId, Remarks = @Remarks
            ' where  SecuritySuritySalaryId = @SecuritySuritySalaryId".
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandText.AppendFormat("  where  SecuritySuritySalaryId = {0}", database.BuildParameterName("SecuritySuritySalaryId"))
            Else
                ' Criteria replaces the key filter entirely, and every matching row receives the
                ' same SET values.
                sqlCommandText.AppendFormat(" where {0}", criteria)
            End If

            ' The prefix is inserted last because the emptiness test above depends on the builder
            ' holding only the SET list.
            sqlCommandText.Insert(0, "update c_SecuritySuritySalary set ")

            sqlCommand = database.GetSqlStringCommand(sqlCommandText.ToString())


            ' Integer.MinValue acts as an explicit "set to NULL" marker. For example, AccountId =
            ' Integer.MinValue writes NULL to AccountId.
            If (c_securitysuritysalary.AccountId.HasValue) Then
                If (c_securitysuritysalary.AccountId.Value = Integer.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("AccountId"), DbType.Int32, c_securitysuritysalary.AccountId)
                End If
            End If

            ' Strings have no NULL marker. A non-Nothing string is written as given, and Nothing
            ' leaves the column untouched, so Update cannot set Employeer or Remarks to NULL.
            If (Not c_securitysuritysalary.Employeer Is Nothing) Then

                database.AddInParameter(sqlCommand, database.BuildParameterName("Employeer"), DbType.String, c_securitysuritysalary.Employeer)

            End If

            ' Decimal.MinValue is the NULL marker for TotalEmolument, Deduction and
            ' TakeHomeSalary.
            If (c_securitysuritysalary.TotalEmolument.HasValue) Then
                If (c_securitysuritysalary.TotalEmolument.Value = Decimal.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("TotalEmolument"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("TotalEmolument"), DbType.Decimal, c_securitysuritysalary.TotalEmolument)
                End If
            End If

            If (c_securitysuritysalary.Deduction.HasValue) Then
                If (c_securitysuritysalary.Deduction.Value = Decimal.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("Deduction"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("Deduction"), DbType.Decimal, c_securitysuritysalary.Deduction)
                End If
            End If

            If (c_securitysuritysalary.TakeHomeSalary.HasValue) Then
                If (c_securitysuritysalary.TakeHomeSalary.Value = Decimal.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("TakeHomeSalary"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("TakeHomeSalary"), DbType.Decimal, c_securitysuritysalary.TakeHomeSalary)
                End If
            End If

            ' CreatedBy and LastModifiedBy use Integer.MinValue as the NULL marker, like
            ' AccountId.
            If (c_securitysuritysalary.CreatedBy.HasValue) Then
                If (c_securitysuritysalary.CreatedBy.Value = Integer.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedBy"), DbType.Int32, c_securitysuritysalary.CreatedBy)
                End If
            End If

            ' Date.MinValue is the NULL marker, which matches how Insert treats dates.
            If (c_securitysuritysalary.CreatedOn.HasValue) Then
                If (c_securitysuritysalary.CreatedOn.Value = Date.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("CreatedOn"), DbType.DateTime, c_securitysuritysalary.CreatedOn)
                End If
            End If

            If (c_securitysuritysalary.LastModifiedBy.HasValue) Then
                If (c_securitysuritysalary.LastModifiedBy.Value = Integer.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedBy"), DbType.Int32, c_securitysuritysalary.LastModifiedBy)
                End If
            End If

            If (c_securitysuritysalary.LastModifiedOn.HasValue) Then
                If (c_securitysuritysalary.LastModifiedOn.Value = Date.MinValue) Then
                    database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(sqlCommand, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_securitysuritysalary.LastModifiedOn)
                End If
            End If

            If (Not c_securitysuritysalary.Remarks Is Nothing) Then

                database.AddInParameter(sqlCommand, database.BuildParameterName("Remarks"), DbType.String, c_securitysuritysalary.Remarks)

            End If


            ' This condition must stay in step with the WHERE choice above, because the key
            ' parameter may exist only when the statement references it.
            If (String.IsNullOrEmpty(criteria)) Then

                database.AddInParameter(sqlCommand, database.BuildParameterName("SecuritySuritySalaryId"), DbType.Int32, c_securitysuritysalary.SecuritySuritySalaryId)

            End If

            Dim affectedRows As Integer
            Try
                If (transaction Is Nothing) Then
                    affectedRows = database.ExecuteNonQuery(sqlCommand)
                Else
                    affectedRows = database.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, a connection is closed here only when no transaction was supplied.
                If (transaction Is Nothing) Then If (sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then sqlCommand.Connection.Close()
            End Try
            Return affectedRows
        End Function


#End Region

#Region "Delete Methods"
        ''' <summary>
        ''' Deletes the row with the object's SecuritySuritySalaryId on the default connection.
        ''' Returns the affected row count.
        ''' </summary>
        Public Shared Function Delete(ByVal c_securitysuritysalary As c_SecuritySuritySalary) As Integer
            Dim affectedRows As Integer = Delete(c_securitysuritysalary, Nothing, Nothing, String.Empty)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Key-based delete inside the given transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(c_securitysuritysalary, Nothing, transaction, String.Empty)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Key-based delete inside the given transaction against the named connection.
        ''' </summary>
        Public Shared Function Delete(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(c_securitysuritysalary, Nothing, transaction, connectionStringName)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Deletes all rows matching a raw WHERE fragment, so no object is needed and Nothing is
        ''' passed for it.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Criteria-based delete against the named connection, without a transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return affectedRows
        End Function
        ''' <summary>
        ''' Criteria-based delete inside the given transaction.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim affectedRows As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return affectedRows
        End Function

        ''' <summary>
        ''' Worker for Delete. With empty criteria, the object's SecuritySuritySalaryId is the key,
        ''' so the object must not be Nothing. With criteria, the object is never read, which is why
        ''' the criteria overloads pass Nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal c_securitysuritysalary As c_SecuritySuritySalary, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim database As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim sqlCommand As DbCommand
            Dim sqlCommandText As New StringBuilder()

            sqlCommandText.AppendFormat("delete from c_SecuritySuritySalary")
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandText.AppendFormat(" where SecuritySuritySalaryId =  {0}", database.BuildParameterName("SecuritySuritySalaryId"))
            Else
                ' The criteria text is appended verbatim, and every row it matches is removed.
                sqlCommandText.AppendFormat(" where {0}", criteria)
            End If


            sqlCommand = database.GetSqlStringCommand(sqlCommandText.ToString())

            ' Same test as the WHERE choice, so the key parameter exists exactly when its
            ' placeholder does.
            If String.IsNullOrEmpty(criteria) Then
                database.AddInParameter(sqlCommand, database.BuildParameterName("SecuritySuritySalaryId"), DbType.Int32, c_securitysuritysalary.SecuritySuritySalaryId)
            End If

            Dim affectedRows As Integer
            Try
                If (transaction Is Nothing) Then
                    affectedRows = database.ExecuteNonQuery(sqlCommand)
                Else
                    affectedRows = database.ExecuteNonQuery(sqlCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) Then If (sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open) Then sqlCommand.Connection.Close()
            End Try
            ' The count comes from ExecuteNonQuery; 0 means no row matched.
            Return affectedRows
        End Function

#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' Worker for Retrieve. It selects every column, optionally filtered by a raw WHERE
        ''' fragment, and turns all rows into a list. If nothing matches, the list is empty rather
        ''' than Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_SecuritySuritySalary)
            Dim selectQuery As String = "select * from c_SecuritySuritySalary"
            If Not (String.IsNullOrEmpty(criteria)) Then
                selectQuery = selectQuery + " where " + criteria
            End If

            Dim database As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As IDataReader = Nothing
            Try
                ' BuildList reads the reader to the end before the Finally closes it, so the
                ' returned list no longer depends on an open connection. Enterprise Library ties
                ' the connection to this reader, so closing the reader releases it.
                reader = database.ExecuteReader(CommandType.Text, selectQuery)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (reader IsNot Nothing) Then
                    If (Not reader.IsClosed) Then
                        reader.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns every row in the table on the default connection.
        ''' </summary>
        Public Shared Function Retrieve() As List(Of c_SecuritySuritySalary)
            Dim securitysuritysalaryList As List(Of c_SecuritySuritySalary) = Retrieve(String.Empty, String.Empty)
            Return securitysuritysalaryList
        End Function
        ''' <summary>
        ''' Filters by raw criteria on the default connection.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_SecuritySuritySalary)
            Dim securitysuritysalaryList As List(Of c_SecuritySuritySalary) = Retrieve(criteria, String.Empty)
            Return securitysuritysalaryList
        End Function

        ''' <summary>
        ''' The integer is formatted into the criteria text, so 42 gives "SecuritySuritySalaryId =
        ''' 42". Returns the first match, or Nothing when no row matches.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal securitysuritysalaryid As Integer, ByVal connectionStringName As String) As c_SecuritySuritySalary
            Dim securitysuritysalaryList As List(Of c_SecuritySuritySalary) = Retrieve(String.Format("SecuritySuritySalaryId = {0}", securitysuritysalaryid), connectionStringName)
            If securitysuritysalaryList.Count = 0 Then
                Return Nothing
            End If
            Return securitysuritysalaryList(0)
        End Function

        ''' <summary>
        ''' Key lookup on the default connection, returning Nothing when the key is absent.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal securitysuritysalaryid As Integer) As c_SecuritySuritySalary
            Dim _securitysuritysalary As c_SecuritySuritySalary = RetrieveByKey(securitysuritysalaryid, String.Empty)
            Return _securitysuritysalary
        End Function
        ''' <summary>
        ''' Maps every remaining row of the reader. Each column is looked up by name, so the query
        ''' must return all eleven columns read here, which select * does. A NULL column leaves that
        ''' property at its default on the new object, and CInt, CDec and CDate convert the provider
        ''' values.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_SecuritySuritySalary)
            Dim securitysuritysalaryList As New List(Of c_SecuritySuritySalary)
            While (dataReader.Read())
                ' A fresh object per row, so each list entry is a distinct instance.
                Dim _securitysuritysalary As New c_SecuritySuritySalary()


                If Not (IsDBNull(dataReader("SecuritySuritySalaryId"))) Then _securitysuritysalary.SecuritySuritySalaryId = CInt(dataReader("SecuritySuritySalaryId"))
                If Not (IsDBNull(dataReader("AccountId"))) Then _securitysuritysalary.AccountId = CInt(dataReader("AccountId"))
                If Not (IsDBNull(dataReader("Employeer"))) Then _securitysuritysalary.Employeer = CStr(dataReader("Employeer"))
                If Not (IsDBNull(dataReader("TotalEmolument"))) Then _securitysuritysalary.TotalEmolument = CDec(dataReader("TotalEmolument"))
                If Not (IsDBNull(dataReader("Deduction"))) Then _securitysuritysalary.Deduction = CDec(dataReader("Deduction"))
                If Not (IsDBNull(dataReader("TakeHomeSalary"))) Then _securitysuritysalary.TakeHomeSalary = CDec(dataReader("TakeHomeSalary"))
                If Not (IsDBNull(dataReader("CreatedBy"))) Then _securitysuritysalary.CreatedBy = CInt(dataReader("CreatedBy"))
                If Not (IsDBNull(dataReader("CreatedOn"))) Then _securitysuritysalary.CreatedOn = CDate(dataReader("CreatedOn"))
                If Not (IsDBNull(dataReader("LastModifiedBy"))) Then _securitysuritysalary.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                If Not (IsDBNull(dataReader("LastModifiedOn"))) Then _securitysuritysalary.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                If Not (IsDBNull(dataReader("Remarks"))) Then _securitysuritysalary.Remarks = CStr(dataReader("Remarks"))


                securitysuritysalaryList.Add(_securitysuritysalary)
            End While
            Return securitysuritysalaryList
        End Function

#End Region

#Region "ToList() Method"
        ''' <summary>
        ''' Builds a collection of c_SecuritySuritySalary objects based on a DataTable object.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_SecuritySuritySalary)
            ' An empty table yields Nothing rather than an empty list, so callers must check for
            ' Nothing.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim c_securitysuritysalaryList As New List(Of c_SecuritySuritySalary)
            Dim dr As DataRow
            Dim row As Integer
            Dim _c_securitysuritysalary As New c_SecuritySuritySalary()
            ' This instance exists only to obtain the property list; each row gets its own new
            ' instance below.
            Dim properties() As System.Reflection.PropertyInfo = _c_securitysuritysalary.[GetType]().GetProperties()
            For row = 0 To dt.Rows.Count - 1
                dr = dt.Rows(row)

                ' A new instance per row. Reusing one object would add the same reference
                ' repeatedly, with every entry showing the last row's values.
                _c_securitysuritysalary = New c_SecuritySuritySalary()
                Dim curProperty As Integer

                ' Every public property of the model needs a same-named column in dt, or indexing
                ' the row by info.Name throws. Values are assigned as stored. A boxed Int32 fits
                ' an Integer? property, but a column of another type, such as Int64 for an Integer
                ' property, makes SetValue throw.
                For curProperty = 0 To properties.Length - 1
                    Dim info As System.Reflection.PropertyInfo = DirectCast(properties(curProperty), System.Reflection.PropertyInfo)
                    If dr(info.Name) Is DBNull.Value Then
                        ' DBNull becomes Nothing, which leaves a Nullable property without a value
                        ' and a string property as Nothing.
                        info.SetValue(_c_securitysuritysalary, Nothing, Nothing)
                    Else
                        info.SetValue(_c_securitysuritysalary, dr(info.Name), Nothing)
                    End If
                Next

                c_securitysuritysalaryList.Add(_c_securitysuritysalary)
            Next
            _c_securitysuritysalary = Nothing
            properties = Nothing
            Return c_securitysuritysalaryList
        End Function
        ''' <summary>
        ''' Builds a DataTable based on a collection of c_SecuritySuritySalary objects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal c_securitysuritysalaryList As List(Of c_SecuritySuritySalary)) As DataTable
            ' An empty list yields Nothing. Otherwise the columns come from the first element's
            ' runtime type and are applied to every element.
            If c_securitysuritysalaryList.Count = 0 Then Return Nothing
            Dim properties() As System.Reflection.PropertyInfo = c_securitysuritysalaryList(0).[GetType]().GetProperties()
            Dim dt As New DataTable()
            Dim dr As DataRow


            Dim i As Integer = 0
            Do While i < properties.Length
                Dim info As System.Reflection.PropertyInfo = properties(i)
                ' DataColumn cannot take a Nullable type, so the underlying type is recovered from
                ' the type's name. For example, Nullable(Of Integer) prints as
                ' "System.Nullable`1[System.Int32]". Taking the text from "[" gives
                ' "[System.Int32]", and dropping the brackets leaves "System.Int32". Type.GetType
                ' then resolves that name case-insensitively without throwing, which covers core
                ' types such as Int32, Decimal and DateTime.
                If info.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(info.Name, Type.[GetType](info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If
                i += 1
            Loop

            i = 0
            Do While i < c_securitysuritysalaryList.Count
                Dim _c_securitysuritysalary As c_SecuritySuritySalary = c_securitysuritysalaryList(i)
                dr = dt.NewRow()
                Dim curProperty As Integer

                ' One cell per property, filled under the column name created above for that
                ' property.
                For curProperty = 0 To properties.Length - 1
                    Dim info As System.Reflection.PropertyInfo = properties(curProperty)
                    ' Nothing, including a Nullable without a value, is stored as DBNull. Any
                    ' other value goes into the same-named column.
                    If info.GetValue(_c_securitysuritysalary, Nothing) Is Nothing Then
                        dr(info.Name) = DBNull.Value
                    Else
                        dr(info.Name) = info.GetValue(_c_securitysuritysalary, Nothing)
                    End If
                Next

                ' The row is added only after every column is filled, and the loop produces one
                ' row per list element, in list order.
                dt.Rows.Add(dr)
                i += 1
            Loop
            dr = Nothing
            properties = Nothing
            Return dt
        End Function
#End Region


    End Class
End Namespace
