#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
    ''	<Summary>
    ''	This object represents the properties and methods of a BankEntityDalc Data Access Layer Component.
    ''	</Summary>
    Public Class x_CashierOpeningDalc

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening)

            ' Literal Nothing passed to the ByRef Int32 parameter becomes a temporary zero, so the
            ' identity read back by the full overload is discarded and the caller never sees the
            ' new key.
            Insert(x_cashieropening, Nothing, String.Empty, Nothing)

        End Sub


        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal connectionStringName As String)

            Insert(x_cashieropening, Nothing, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByRef CashierOpeningId As Int32)

            ' The caller's variable is passed by reference, so it receives the identity value that
            ' the full overload reads back after the insert.
            Insert(x_cashieropening, Nothing, String.Empty, CashierOpeningId)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal connectionStringName As String, ByRef CashierOpeningId As Int32)

            Insert(x_cashieropening, Nothing, connectionStringName, CashierOpeningId)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="transaction"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction, ByRef CashierOpeningId As Int32)

            Insert(x_cashieropening, transaction, String.Empty, CashierOpeningId)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            ' Same as the other overloads without an id argument: a temporary zero receives the
            ' new identity, which is then lost, so callers that need the key must use an overload
            ' with the ByRef parameter.
            Insert(x_cashieropening, transaction, connectionStringName, Nothing)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="transaction"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction)

            Insert(x_cashieropening, transaction, String.Empty, Nothing)

        End Sub

        ''' <summary>
        ''' performs the insert operation
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Sub Insert(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CashierOpeningId As Int32)

            ' An empty or null connection string name falls back to the configured default, so
            ' every overload that passes String.Empty targets that database.
            Dim genericDatabase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlQuery As New StringBuilder
            Dim outVal As Object


            ' All eight data columns are always written, and CashierOpeningId is left out so the
            ' database can generate it; a column whose value is absent is written as NULL rather
            ' than omitted.
            sqlQuery.Append("insert into x_CashierOpening(")
            sqlQuery.Append("[CashierId], [DenominationId], [OrgElementId], [Quantity], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlQuery.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix (for SQL Server,
            ' "@CashierId"), and the same call is repeated when the parameter is added, so the
            ' placeholder text and the parameter name always match.
            sqlQuery.AppendFormat("{0}", genericDatabase.BuildParameterName("CashierId"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("DenominationId"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("OrgElementId"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("Quantity"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedBy"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("CreatedOn"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            sqlQuery.AppendFormat(", {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            sqlQuery.Append(")")
            ' The second statement in the same batch returns the identity generated by this insert
            ' within this scope; ExecuteScalar reads that single value, which SQL Server returns
            ' as a decimal and CInt narrows to Int32.
            sqlQuery.Append(" select scope_identity()")

            ' The command is created only after the full SQL text is built, because
            ' GetSqlStringCommand takes the finished string.
            cmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString)

            ' Each nullable property maps HasValue to its value and no value to DBNull, so a NULL
            ' is written for that column; unlike Update, an Int32.MinValue here is inserted as an
            ' ordinary number.
            If x_cashieropening.CashierId.HasValue Then
                outVal = x_cashieropening.CashierId.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CashierId"), DbType.Int32, outVal)

            If x_cashieropening.DenominationId.HasValue Then
                outVal = x_cashieropening.DenominationId.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DenominationId"), DbType.Int32, outVal)

            If x_cashieropening.OrgElementId.HasValue Then
                outVal = x_cashieropening.OrgElementId.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OrgElementId"), DbType.Int32, outVal)

            If x_cashieropening.Quantity.HasValue Then
                outVal = x_cashieropening.Quantity.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Quantity"), DbType.Int32, outVal)

            If x_cashieropening.CreatedBy.HasValue Then
                outVal = x_cashieropening.CreatedBy.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, outVal)

            ' Dates treat DateTime.MinValue the same as no value, so an uninitialised date such as
            ' 0001-01-01 becomes NULL instead of a value outside the SQL Server datetime range.
            If x_cashieropening.CreatedOn.HasValue AndAlso x_cashieropening.CreatedOn.Value <> DateTime.MinValue Then
                outVal = x_cashieropening.CreatedOn.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, outVal)

            If x_cashieropening.LastModifiedBy.HasValue Then
                outVal = x_cashieropening.LastModifiedBy.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, outVal)

            If x_cashieropening.LastModifiedOn.HasValue AndAlso x_cashieropening.LastModifiedOn.Value <> DateTime.MinValue Then
                outVal = x_cashieropening.LastModifiedOn.Value
            Else
                outVal = DBNull.Value
            End If
            genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, outVal)

            ' Without a transaction the library opens and uses its own connection; with one, the
            ' command runs on the transaction's connection so the insert commits or rolls back
            ' with the caller's other work.
            Try
                If transaction Is Nothing Then
                    CashierOpeningId = CInt(genericDatabase.ExecuteScalar(cmd))
                Else
                    CashierOpeningId = CInt(genericDatabase.ExecuteScalar(cmd, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed here only in the non-transaction case and only if the
                ' command still holds it open; a transaction's connection belongs to the caller
                ' and must stay open until they commit or roll back.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try

        End Sub


        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening) As Integer

            ' No criteria selects the key path, so the row matched is the one whose
            ' CashierOpeningId equals the entity's CashierOpeningId.
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, Nothing, Nothing, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="transaction"></param>
        ''' <param name="x_cashieropening"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction) As Integer
            ' Runs inside the caller's transaction and updates by key, because criteria is passed
            ' as Nothing.
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, Nothing, transaction, String.Empty)

            Return noOfRowsAffected
        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="transaction"></param>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, Nothing, transaction, connectionStringName)

            Return noOfRowsAffected
        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="criteria"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal criteria As String) As Integer

            ' A non-empty criteria replaces the key match entirely, so every row that satisfies it
            ' gets the same values, and the return value can be greater than one.
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, criteria, Nothing, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, criteria, Nothing, connectionStringName)

            Return noOfRowsAffected
        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim noOfRowsAffected As Integer = Update(x_cashieropening, criteria, transaction, String.Empty)

            Return noOfRowsAffected
        End Function

        ''' <summary>
        ''' Performs the UPDATE operation on x_CashierOpening table and returns the number of rows affected
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Update(ByVal x_cashieropening As x_CashierOpening, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Same database selection as Insert: an empty name falls back to the configured
            ' default connection string.
            Dim genericDatabase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlQuery As New StringBuilder


            ' Only properties that have a value go into the SET list, so a partial entity updates
            ' just those columns and leaves the others as they are in the table.
            If x_cashieropening.CashierId.HasValue Then
                ' The comma is added only when something is already in the builder, so the list
                ' never starts with a separator; this relies on the builder being empty until the
                ' WHERE clause is appended below.
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("CashierId = {0}", genericDatabase.BuildParameterName("CashierId"))
            End If
            If x_cashieropening.DenominationId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("DenominationId = {0}", genericDatabase.BuildParameterName("DenominationId"))
            End If
            If x_cashieropening.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("OrgElementId = {0}", genericDatabase.BuildParameterName("OrgElementId"))
            End If
            If x_cashieropening.Quantity.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("Quantity = {0}", genericDatabase.BuildParameterName("Quantity"))
            End If
            If x_cashieropening.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("CreatedBy = {0}", genericDatabase.BuildParameterName("CreatedBy"))
            End If
            ' Unlike Insert, a date equal to DateTime.MinValue still enters the SET list here; the
            ' parameter step further down turns it into NULL.
            If x_cashieropening.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("CreatedOn = {0}", genericDatabase.BuildParameterName("CreatedOn"))
            End If
            If x_cashieropening.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("LastModifiedBy = {0}", genericDatabase.BuildParameterName("LastModifiedBy"))
            End If
            If x_cashieropening.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString) Then sqlQuery.Append(", ")
                sqlQuery.AppendFormat("LastModifiedOn = {0}", genericDatabase.BuildParameterName("LastModifiedOn"))
            End If


            ' When no property has a value there is nothing to set, so zero rows are reported
            ' without contacting the database; the check must come before the WHERE clause is
            ' appended, or the length would never be zero.
            If sqlQuery.Length = 0 Then
                Return 0
            End If

            ' Example: an entity with only Quantity = 5 and CashierOpeningId = 12 yields "update
            ' x_CashierOpening set Quantity = @Quantity  where  CashierOpeningId =
            ' @CashierOpeningId", with 12 bound to the key.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  CashierOpeningId = {0}", genericDatabase.BuildParameterName("CashierOpeningId"))
            Else
                ' The criteria string is copied into the SQL text as written, so it must be a
                ' complete, valid condition over this table's columns; no parameter is bound for
                ' it.
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            ' The verb and table are added at the front only now, after the SET list and WHERE
            ' clause, because earlier steps test whether the builder is still empty.
            sqlQuery.Insert(0, "update x_CashierOpening set ")

            cmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString)

            ' Parameters are added under exactly the same conditions as the SET fragments above,
            ' so each placeholder in the text has one bound value and none is left over.
            If x_cashieropening.CashierId.HasValue Then
                ' Int32.MinValue acts as an explicit request to set the column to NULL, as a
                ' Nullable with no value already means leave unchanged; for example, CashierId =
                ' Int32.MinValue writes NULL into CashierId.
                If x_cashieropening.CashierId.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CashierId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CashierId"), DbType.Int32, x_cashieropening.CashierId.Value)
                End If
            End If
            If x_cashieropening.DenominationId.HasValue Then
                If x_cashieropening.DenominationId.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DenominationId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("DenominationId"), DbType.Int32, x_cashieropening.DenominationId.Value)
                End If
            End If
            If x_cashieropening.OrgElementId.HasValue Then
                If x_cashieropening.OrgElementId.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("OrgElementId"), DbType.Int32, x_cashieropening.OrgElementId.Value)
                End If
            End If
            If x_cashieropening.Quantity.HasValue Then
                If x_cashieropening.Quantity.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Quantity"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("Quantity"), DbType.Int32, x_cashieropening.Quantity.Value)
                End If
            End If
            If x_cashieropening.CreatedBy.HasValue Then
                If x_cashieropening.CreatedBy.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedBy"), DbType.Int32, x_cashieropening.CreatedBy.Value)
                End If
            End If
            ' DateTime.MinValue plays the same role for dates, setting the column to NULL.
            If x_cashieropening.CreatedOn.HasValue Then
                If x_cashieropening.CreatedOn.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CreatedOn"), DbType.DateTime, x_cashieropening.CreatedOn.Value)
                End If
            End If
            If x_cashieropening.LastModifiedBy.HasValue Then
                If x_cashieropening.LastModifiedBy.Value = Int32.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedBy"), DbType.Int32, x_cashieropening.LastModifiedBy.Value)
                End If
            End If
            If x_cashieropening.LastModifiedOn.HasValue Then
                If x_cashieropening.LastModifiedOn.Value = DateTime.MinValue Then
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_cashieropening.LastModifiedOn.Value)
                End If
            End If

            ' The key parameter is bound only when the key WHERE clause was used; with custom
            ' criteria, the text has no CashierOpeningId placeholder to fill.
            If String.IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CashierOpeningId"), DbType.Int32, x_cashieropening.CashierOpeningId)
            End If

            Dim noOfRowsAffected As Integer
            Try

                ' The count returned is the one the database reports for the statement, so zero
                ' means no row matched the key or the criteria.
                If transaction Is Nothing Then
                    noOfRowsAffected = genericDatabase.ExecuteNonQuery(cmd)
                Else
                    noOfRowsAffected = genericDatabase.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, only a connection that the data library opened for this call is
                ' closed; a transaction's connection stays open for the caller.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
            Return noOfRowsAffected

        End Function
#Region "Delete Methods"


        ''' <summary>
        ''' Deletes a row from x_CashierOpening table
        ''' </summary>
        ''' <param name="x_cashieropening"></param>
        Public Shared Function Delete(ByVal x_cashieropening As x_CashierOpening) As Integer

            ' Passing Nothing as criteria selects the key path, so the entity must not be Nothing
            ' and its CashierOpeningId picks the single row to remove.
            Dim noOfRowsAffected As Integer = Delete(x_cashieropening, Nothing, Nothing, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Deletes a row from x_CashierOpening table
        ''' </summary>
        ''' <param name="transaction"></param>
        ''' <param name="x_cashieropening"></param>
        Public Shared Function Delete(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction) As Integer

            Dim noOfRowsAffected As Integer = Delete(x_cashieropening, Nothing, transaction, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Deletes a row from x_CashierOpening table
        ''' </summary>
        ''' <param name="transaction"></param>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="connectionStringName"></param>
        Public Shared Function Delete(ByVal x_cashieropening As x_CashierOpening, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim noOfRowsAffected As Integer = Delete(x_cashieropening, Nothing, transaction, connectionStringName)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Deletes rows from x_CashierOpening table that satisfy the condition specified by the where parameter
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String) As Integer

            ' The criteria overloads pass Nothing for the entity, so they need a non-empty
            ' criteria: an empty one falls back to the key path, which reads CashierOpeningId from
            ' that Nothing entity.
            Dim noOfRowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Deletes rows from x_CashierOpening table that satisfy the condition specified by the where parameter
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

            Dim noOfRowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)

            Return noOfRowsAffected

        End Function
        ''' <summary>
        ''' Deletes rows from x_CashierOpening table that satisfy the condition specified by the where parameter
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="transaction"></param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

            Dim noOfRowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)

            Return noOfRowsAffected

        End Function

        ''' <summary>
        ''' Deletes rows from x_CashierOpening table that satisfy the condition specified by the where parameter
        ''' </summary>
        ''' <param name="transaction"></param>
        ''' <param name="x_cashieropening"></param>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        ''' <returns>Integer</returns>
        Public Shared Function Delete(ByVal x_cashieropening As x_CashierOpening, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Database selection matches Insert and Update: an empty name means the configured
            ' default connection string.
            Dim genericDatabase As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlQuery As New StringBuilder


            ' The statement always carries a WHERE clause, either the key match or the caller's
            ' criteria, so no path builds an unconditional delete.
            sqlQuery.AppendFormat("delete from x_CashierOpening")

            ' Example: with no criteria and an entity whose CashierOpeningId is 7, the text is
            ' "delete from x_CashierOpening where CashierOpeningId =  @CashierOpeningId", with 7
            ' bound, and at most the row with key 7 is removed.
            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat(" where CashierOpeningId =  {0}", genericDatabase.BuildParameterName("CashierOpeningId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            cmd = genericDatabase.GetSqlStringCommand(sqlQuery.ToString)

            ' The key value is bound only for the key clause, mirroring the test above, so that
            ' the parameter list matches the placeholders.
            If String.IsNullOrEmpty(criteria) Then
                genericDatabase.AddInParameter(cmd, genericDatabase.BuildParameterName("CashierOpeningId"), DbType.Int32, x_cashieropening.CashierOpeningId)
            End If

            Dim noOfRowsAffected As Integer
            Try

                ' With a transaction the delete takes part in the caller's unit of work and can
                ' still be rolled back; without one it stands on its own.
                If transaction Is Nothing Then
                    noOfRowsAffected = genericDatabase.ExecuteNonQuery(cmd)
                Else
                    noOfRowsAffected = genericDatabase.ExecuteNonQuery(cmd, transaction)
                End If

            Catch ex As Exception
                Throw ex
            Finally
                ' Only a connection the library opened for this call is closed; a transaction's
                ' connection is left for the caller.
                If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End Try
            Return noOfRowsAffected

        End Function
#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Selects rows from x_CashierOpening table that satisfy the condition specified by the 'where' parameter
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <param name="connectionStringName"></param>
        ''' <returns>List of x_CashierOpening Model objects</returns>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CashierOpening)


            Dim genericDatabase As Database
            Dim dataReader As DbDataReader
            ' All columns are selected because BuildList reads each column by name, so the result
            ' must include every column it expects.
            Dim sqlQuery As String = "select * from x_CashierOpening"


            ' Criteria is appended as raw SQL after "where", so it can use any condition or
            ' ordering the database accepts; empty criteria returns every row in the table.
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If

            If String.IsNullOrEmpty(connectionStringName) Then
                genericDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            dataReader = Nothing

            Try
                ' ExecuteReader with command text runs the query on a connection the library opens
                ' for the reader, and closing the reader releases that connection.
                dataReader = CType(genericDatabase.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)

                ' BuildList reads the reader to the end before the Finally block runs, so the
                ' reader can be closed safely afterwards.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally

                ' Closing the reader here, on success and on error alike, releases the connection
                ' that ExecuteReader tied to it.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                    dataReader.Close()
                End If

            End Try

        End Function

        ''' <summary>
        ''' Selects all rows from x_CashierOpening table
        ''' </summary>
        ''' <returns>List of x_CashierOpening Model objects</returns>
        Public Shared Function Retrieve() As List(Of x_CashierOpening)
            ' Empty criteria and an empty connection name mean every row from the default
            ' database.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        ''' <summary>
        ''' Selects rows from x_CashierOpening table that satisfy the condition specified by the 'where' parameter
        ''' </summary>
        ''' <param name="criteria"></param>
        ''' <returns>List of x_CashierOpening Model objects</returns>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CashierOpening)
            Return Retrieve(criteria, String.Empty)
        End Function


        ''' <summary>
        ''' Selects a single record from x_CashierOpening table.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal cashieropeningid As Int32, ByVal connectionStringName As String) As x_CashierOpening

            ' The key is formatted into the text as an integer, so the criteria is
            ' "CashierOpeningId = 42" for key 42 and matches at most one row if the column is
            ' unique.
            Dim alist As List(Of x_CashierOpening) = Retrieve(String.Format("CashierOpeningId = {0}", cashieropeningid), connectionStringName)

            ' For an Integer, Nothing is zero, so this test is the empty-list case: a missing key
            ' returns Nothing rather than throwing.
            If alist.Count = Nothing Then
                Return Nothing
            End If

            Return alist(0)
        End Function
        ''' <summary>
        ''' Looks up by key on the default connection, returning Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal cashieropeningid As Int32) As x_CashierOpening

            Return RetrieveByKey(cashieropeningid, String.Empty)
        End Function

#Region "BuildList method"
        ''' <summary>
        ''' Constructs the list of x_CashierOpening Model objects from the input data reader
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns>List of x_CashierOpening Model objects</returns>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CashierOpening)

            ' An empty result set produces an empty list, never Nothing, because the list is
            ' created before the first read.
            Dim myList As New List(Of x_CashierOpening)
            Dim x_cashieropening As x_CashierOpening

            ' Each Read moves to the next row; one new model object is created per row, so rows
            ' and list items match in number and order.
            While dataReader.Read

                x_cashieropening = New x_CashierOpening

                With x_cashieropening

                    ' A DBNull column is skipped, so the property keeps the value a new object
                    ' starts with; a column missing from the reader makes the indexer throw.
                    If Not IsDBNull(dataReader("CashierOpeningId")) Then _
                        .CashierOpeningId = CType(dataReader("CashierOpeningId"), Int32)


                    If Not IsDBNull(dataReader("CashierId")) Then _
                        .CashierId = CType(dataReader("CashierId"), Int32)


                    If Not IsDBNull(dataReader("DenominationId")) Then _
                        .DenominationId = CType(dataReader("DenominationId"), Int32)


                    If Not IsDBNull(dataReader("OrgElementId")) Then _
                        .OrgElementId = CType(dataReader("OrgElementId"), Int32)


                    If Not IsDBNull(dataReader("Quantity")) Then _
                        .Quantity = CType(dataReader("Quantity"), Int32)


                    If Not IsDBNull(dataReader("CreatedBy")) Then _
                        .CreatedBy = CType(dataReader("CreatedBy"), Int32)


                    ' Dates come back as DateTime; a NULL in the database leaves the property
                    ' without a value rather than setting it to DateTime.MinValue.
                    If Not IsDBNull(dataReader("CreatedOn")) Then _
                        .CreatedOn = CType(dataReader("CreatedOn"), DateTime)


                    If Not IsDBNull(dataReader("LastModifiedBy")) Then _
                        .LastModifiedBy = CType(dataReader("LastModifiedBy"), Int32)


                    If Not IsDBNull(dataReader("LastModifiedOn")) Then _
                        .LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)

                End With

                ' Each object is added after all its columns are read, so the list never holds a
                ' half-filled item.
                myList.Add(x_cashieropening)

            End While

            Return myList

        End Function
#End Region

#End Region

#Region "To DataTable"

        ''' <summary>
        ''' Converts a DataTable to a List of x_CashierOpening Model objects
        ''' </summary>
        ''' <param name="dt">DataTable to be converted to a List of x_CashierOpening Model objects</param>
        ''' <returns>Returns a List of converted x_CashierOpening Model objects</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CashierOpening)
            ' Properties are mapped to columns by name through reflection, so the table must have
            ' a column for every public property of the model, or the indexer throws.
            Dim count As Integer

            Dim properties() As System.Reflection.PropertyInfo

            Dim dataRow As DataRow
            ' An empty table gives Nothing rather than an empty list, so callers must check for
            ' Nothing before using the result.
            If (dt.Rows.Count = 0) Then
                Return Nothing
            End If

            Dim x_cashieropeningList As New List(Of x_CashierOpening)
            ' This first instance is used only to get the property list once; a fresh object is
            ' created for each row below, so rows never share an instance.
            Dim x_cashieropening As New x_CashierOpening
            properties = x_cashieropening.GetType().GetProperties

            For count = 0 To dt.Rows.Count - 1

                dataRow = dt.Rows(count)
                x_cashieropening = New x_CashierOpening

                ' Every property is written, including CashierOpeningId, so the whole object comes
                ' from the row and none of the constructor defaults are kept.
                For Each info As Reflection.PropertyInfo In properties


                    ' DBNull is turned into Nothing, which leaves a Nullable property without a
                    ' value; a non-null cell is assigned as is, so its type must match the
                    ' property type.
                    If dataRow(info.Name) Is DBNull.Value Then
                        info.SetValue(x_cashieropening, Nothing, Nothing)
                    Else
                        info.SetValue(x_cashieropening, dataRow(info.Name), Nothing)
                    End If

                Next

                ' Rows are added in table order, so the list index matches the row index.
                x_cashieropeningList.Add(x_cashieropening)

            Next

            x_cashieropening = Nothing
            properties = Nothing

            Return x_cashieropeningList

        End Function


        ''' <summary>
        ''' Converts a List of x_CashierOpening Model objects to a DataTable
        ''' </summary>
        ''' <param name="x_cashieropeningList">List of x_CashierOpening Model objects to be converted to DataTable</param>
        ''' <returns>Returns a DataTable of converted x_CashierOpening Model objects</returns>
        Public Shared Function ToDataTable(ByVal x_cashieropeningList As List(Of x_CashierOpening)) As DataTable
            Dim count As Integer

            Dim properties() As System.Reflection.PropertyInfo
            Dim dt As DataTable
            Dim dataRow As DataRow
            ' For an Integer, Nothing is zero, so an empty list returns Nothing instead of a table
            ' with columns but no rows.
            If x_cashieropeningList.Count = Nothing Then
                Return Nothing
            End If

            ' The columns come from the first item's runtime type, and every later item is read
            ' with the same property list.
            properties = x_cashieropeningList.Item(0).GetType().GetProperties()

            dt = New DataTable
            For count = 0 To properties.Length - 1

                Dim info As Reflection.PropertyInfo = DirectCast(properties(count), Reflection.PropertyInfo)

                ' DataColumn cannot take a Nullable(Of T) type, so for a generic property the
                ' column uses the underlying type instead.
                If info.PropertyType.IsGenericType Then
                    ' Example: a Nullable(Of Int32) property prints as
                    ' "System.Nullable`1[System.Int32]"; the text from "[" onward is
                    ' "[System.Int32]", and removing the brackets leaves "System.Int32", which
                    ' Type.GetType resolves case-insensitively without throwing on failure.
                    dt.Columns.Add(New DataColumn(info.Name, Type.GetType(info.PropertyType.ToString().Substring(info.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else
                    dt.Columns.Add(New DataColumn(info.Name, info.PropertyType))
                End If

            Next

            For count = 0 To x_cashieropeningList.Count - 1

                Dim x_cashieropening As x_CashierOpening = x_cashieropeningList.Item(count)

                dataRow = dt.NewRow

                For Each info As Reflection.PropertyInfo In properties

                    ' A property with no value becomes DBNull, since a DataRow stores missing
                    ' values as DBNull rather than Nothing.
                    If info.GetValue(x_cashieropening, Nothing) Is Nothing Then
                        dataRow(info.Name) = DBNull.Value
                    Else
                        dataRow(info.Name) = info.GetValue(x_cashieropening, Nothing)
                    End If
                Next

                ' The row joins the table only after all its cells are set, so the table never
                ' holds a partly filled row.
                dt.Rows.Add(dataRow)

            Next

            dataRow = Nothing
            properties = Nothing

            ' Column order follows the order of the reflected properties, and row order follows
            ' the list.
            Return dt
        End Function
#End Region

    End Class


End Namespace
