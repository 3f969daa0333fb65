#Region "Namespace"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports EntityDAL = AccountEntityDAL
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
	''' <summary>
	''' The d_DepositSchemeAccountHeadMappingDalc class.
	''' </summary>
	Public Class d_DepositSchemeAccountHeadMappingDalc

#Region "Insert Method"
		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			' Hands off to the four-argument Insert with no transaction and the default
			' connection. The Nothing given for the ByRef key becomes a temporary Integer, so the
			' new identity value is thrown away.
			Insert(d_depositschemeaccountheadmapping, Nothing, String.Empty, Nothing)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="connectionStringName">Connection string name from config file</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal connectionStringName As String)

			' Uses the named connection string instead of the default one, with no transaction.
			' The Nothing passed for the key again means the generated identity value is
			' discarded.
			Insert(d_depositschemeaccountheadmapping, Nothing, connectionStringName, Nothing)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="DepositSchemeAcountHeadMappingId">The inserted DepositSchemeAcountHeadMappingId value. ByRef</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByRef DepositSchemeAcountHeadMappingId As Integer)

			' Default connection and no transaction, but the caller's variable is passed on ByRef,
			' so after the call it holds the identity value that the database assigned to the new
			' row.
			Insert(d_depositschemeaccountheadmapping, Nothing, String.Empty, DepositSchemeAcountHeadMappingId)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="connectionStringName">Connection string name from config file</param>
		''' <param name="DepositSchemeAcountHeadMappingId">The inserted DepositSchemeAcountHeadMappingId value. ByRef</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal connectionStringName As String, ByRef DepositSchemeAcountHeadMappingId As Integer)

			' Named connection and no transaction. The caller's variable is passed on ByRef and
			' receives the generated key.
			Insert(d_depositschemeaccountheadmapping, Nothing, connectionStringName, DepositSchemeAcountHeadMappingId)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="transaction">An instance of DbTransaction.</param>
		''' <param name="DepositSchemeAcountHeadMappingId">The inserted DepositSchemeAcountHeadMappingId value. ByRef</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction, ByRef DepositSchemeAcountHeadMappingId As Integer)

			' Runs inside the caller's transaction. The empty name only picks the default
			' configured database for building the command, while the statement itself executes on
			' the transaction's own connection. The new key is written back through the ByRef
			' argument.
			Insert(d_depositschemeaccountheadmapping, transaction, String.Empty, DepositSchemeAcountHeadMappingId)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="transaction">An instance of DbTransaction.</param>
		''' <param name="connectionStringName">Connection string name from config file</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

			' Transaction plus a named connection. Nothing is passed for the key, so the caller
			' gets no identity value back.
			Insert(d_depositschemeaccountheadmapping, transaction, connectionStringName, Nothing)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="transaction">An instance of DbTransaction.</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction)

			' Transaction with the default connection. The generated key is discarded, as in the
			' other overloads that pass Nothing for it.
			Insert(d_depositschemeaccountheadmapping, transaction, String.Empty, Nothing)

		End Sub

		''' <summary>
		''' Inserts a row of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> in database.
		''' </summary>
		''' <param name="d_depositschemeaccountheadmapping">An instance of <see cref="T:Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping"/> class</param>
		''' <param name="transaction">An instance of DbTransaction.</param>
		''' <param name="connectionStringName">Connection string name from config file</param>
		''' <param name="DepositSchemeAcountHeadMappingId">The inserted DepositSchemeAcountHeadMappingId value. ByRef</param>
		''' <remarks></remarks>
		Public Shared Sub Insert(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DepositSchemeAcountHeadMappingId As Integer)

            ' Every Insert overload ends here. A connection name that is Nothing or empty falls
            ' back to ConfigManager.ConnectionStringName, so callers only pass a name when they
            ' target a different configured database.
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim value As Object

            Dim sqlCommandBuilder As New StringBuilder
            sqlCommandBuilder.Append("insert into d_DepositSchemeAccountHeadMapping(")

            ' The identity column is left out of the list so the database assigns it. These six
            ' names must stay in the same order as the six placeholders appended below, or values
            ' land in the wrong columns.
            sqlCommandBuilder.Append("[AccountHeadId], [DepositSchemeId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            sqlCommandBuilder.Append(") values( ")

            ' BuildParameterName adds the provider's prefix (with SQL Server, "@AccountHeadId").
            ' The same call is used again when the parameters are added, so the placeholder text
            ' and the parameter names always agree.
            sqlCommandBuilder.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("DepositSchemeId"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sqlCommandBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))

            sqlCommandBuilder.Append(")")
            ' scope_identity() returns the identity created by this insert in the current scope,
            ' so one round trip both inserts the row and yields its key. The key comes back as a
            ' decimal, which the CType below narrows to Integer.
            sqlCommandBuilder.Append(" select scope_identity()")
            sqlCommand = sqlCommandBuilder.ToString()

            ' GetSqlStringCommand wraps the finished text as a plain text command. Parameters are
            ' attached to it afterwards, one for each placeholder.
            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' A property that is Nothing is sent as DBNull.Value. ADO.NET reads a null parameter
            ' value as "not supplied", so SQL NULL has to be stated explicitly.
            If d_depositschemeaccountheadmapping.AccountHeadId Is Nothing Then
                value = DBNull.Value
            Else
                ' For integer fields only Nothing becomes NULL on insert. Integer.MinValue is
                ' stored as an ordinary number, unlike in Update, where that value means NULL.
                value = d_depositschemeaccountheadmapping.AccountHeadId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, value)

            If d_depositschemeaccountheadmapping.DepositSchemeId Is Nothing Then
                value = DBNull.Value
            Else
                value = d_depositschemeaccountheadmapping.DepositSchemeId
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, value)

            If d_depositschemeaccountheadmapping.CreatedBy Is Nothing Then
                value = DBNull.Value
            Else
                value = d_depositschemeaccountheadmapping.CreatedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, value)

            ' Dates count as empty when they are Nothing or DateTime.MinValue. A model whose
            ' CreatedOn was set to its default of year one is therefore stored as NULL rather than
            ' as that date.
            If d_depositschemeaccountheadmapping.CreatedOn Is Nothing OrElse d_depositschemeaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
                value = DBNull.Value
            Else
                value = d_depositschemeaccountheadmapping.CreatedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, value)

            If d_depositschemeaccountheadmapping.LastModifiedBy Is Nothing Then
                value = DBNull.Value
            Else
                value = d_depositschemeaccountheadmapping.LastModifiedBy
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, value)

            ' Same empty-date rule as CreatedOn: Nothing or DateTime.MinValue both become SQL
            ' NULL.
            If d_depositschemeaccountheadmapping.LastModifiedOn Is Nothing OrElse d_depositschemeaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
                value = DBNull.Value
            Else
                value = d_depositschemeaccountheadmapping.LastModifiedOn
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, value)

            ' Without a transaction, the library supplies its own connection for this one call.
            ' With a transaction, the insert commits or rolls back together with the caller's
            ' other work.
            Try
                If transaction Is Nothing Then
                    ' The scalar is the scope_identity value. For example, a returned decimal 42
                    ' becomes the Integer 42 in the ByRef argument. A NULL or non-numeric result
                    ' would make this conversion throw.
                    DepositSchemeAcountHeadMappingId = CType(db.ExecuteScalar(dbCommand), Integer)
                Else
                    ' The same scalar read, but on the transaction's connection, so the new row
                    ' stays uncommitted until the caller commits.
                    DepositSchemeAcountHeadMappingId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
                End If
            Catch ex As Exception
                Throw ex

            Finally
                ' The connection is closed only when this method owns it. Under a transaction it
                ' belongs to the caller and must stay open for later commands and for the commit
                ' or rollback.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Sub

#End Region

#Region "Update Method"

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping) As Integer
			' Key-based update with no transaction and the default connection. The row is matched
			' on the object's DepositSchemeAcountHeadMappingId, and the affected row count is
			' returned.
			Return Update(d_depositschemeaccountheadmapping, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
			' Key-based update that runs inside the caller's transaction.
			Return Update(d_depositschemeaccountheadmapping, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Key-based update inside the caller's transaction, with the command built from the
			' named connection string.
			Return Update(d_depositschemeaccountheadmapping, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal criteria As String) As Integer
			' The criteria replaces the key match entirely. It is placed after "where" as raw
			' text, so it must be a complete SQL condition on this table, and it may touch many
			' rows at once.
			Return Update(d_depositschemeaccountheadmapping, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal criteria As String, ByVal connectionStringName As String) As Integer
			' Criteria-based update against the named connection, with no transaction.
			Return Update(d_depositschemeaccountheadmapping, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			' Criteria-based update inside the caller's transaction, using the default connection.
			Return Update(d_depositschemeaccountheadmapping, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Updates a record in the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Update(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Every Update overload ends here. It returns the number of rows changed, or 0 without
            ' contacting the database when the object has no property set.
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As String
            Dim sqlCommandBuilder As New StringBuilder


            ' Only properties that are not Nothing go into the set list, so Nothing means "leave
            ' this column unchanged". A comma is added only when the builder already holds an
            ' earlier assignment, which keeps the list free of leading or doubled commas.
            If d_depositschemeaccountheadmapping.AccountHeadId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If
            If d_depositschemeaccountheadmapping.DepositSchemeId IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("DepositSchemeId = {0}", db.BuildParameterName("DepositSchemeId"))
            End If
            If d_depositschemeaccountheadmapping.CreatedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If d_depositschemeaccountheadmapping.CreatedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If d_depositschemeaccountheadmapping.LastModifiedBy IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If d_depositschemeaccountheadmapping.LastModifiedOn IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommandBuilder.ToString) Then
                    sqlCommandBuilder.Append(", ")
                End If
                sqlCommandBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            ' With every property Nothing there is nothing to assign. Returning here avoids
            ' sending "update ... set  where ...", which is not valid SQL.
            If sqlCommandBuilder.Length = 0 Then
                Return 0
            End If

            ' With no criteria, the row is matched by key and that key's parameter is bound
            ' further down. With criteria, the text is used as given and no key parameter is
            ' added.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandBuilder.AppendFormat("  where  DepositSchemeAcountHeadMappingId = {0}", db.BuildParameterName("DepositSchemeAcountHeadMappingId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If

            ' The "update ... set " prefix is inserted at position 0 only now, because the
            ' emptiness test and the comma checks need the builder to hold just the set list.
            ' Example: with only DepositSchemeId and LastModifiedOn set and no criteria, the text
            ' becomes "update d_DepositSchemeAccountHeadMapping set DepositSchemeId =
            ' @DepositSchemeId, LastModifiedOn = @LastModifiedOn  where
            ' DepositSchemeAcountHeadMappingId = @DepositSchemeAcountHeadMappingId".
            sqlCommandBuilder.Insert(0, "update d_DepositSchemeAccountHeadMapping set ")

            sqlCommand = sqlCommandBuilder.ToString

            dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' Parameters are added under exactly the same IsNot Nothing tests that built the set
            ' list, so each placeholder has one matching parameter. If either block changes, the
            ' other must change with it.
            If d_depositschemeaccountheadmapping.AccountHeadId IsNot Nothing Then
                ' Because Nothing already means "unchanged", Integer.MinValue is how a caller
                ' clears an integer column. Setting AccountHeadId to Integer.MinValue produces
                ' "AccountHeadId = @AccountHeadId" bound to DBNull.Value, so the column becomes
                ' NULL.
                If d_depositschemeaccountheadmapping.AccountHeadId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, d_depositschemeaccountheadmapping.AccountHeadId)
                End If
            End If

            If d_depositschemeaccountheadmapping.DepositSchemeId IsNot Nothing Then
                If d_depositschemeaccountheadmapping.DepositSchemeId.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeId"), DbType.Int32, d_depositschemeaccountheadmapping.DepositSchemeId)
                End If
            End If

            ' Same sentinel rule for CreatedBy: Integer.MinValue writes NULL, and any other value
            ' is written as it is.
            If d_depositschemeaccountheadmapping.CreatedBy IsNot Nothing Then
                If d_depositschemeaccountheadmapping.CreatedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, d_depositschemeaccountheadmapping.CreatedBy)
                End If
            End If

            ' DateTime.MinValue plays the same role for dates: a CreatedOn of MinValue clears the
            ' column to NULL instead of storing year one.
            If d_depositschemeaccountheadmapping.CreatedOn IsNot Nothing Then
                If d_depositschemeaccountheadmapping.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, d_depositschemeaccountheadmapping.CreatedOn)
                End If
            End If

            If d_depositschemeaccountheadmapping.LastModifiedBy IsNot Nothing Then
                If d_depositschemeaccountheadmapping.LastModifiedBy.Value = Integer.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, d_depositschemeaccountheadmapping.LastModifiedBy)
                End If
            End If

            ' Same date rule for LastModifiedOn: MinValue writes NULL, and other values are
            ' written as they are.
            If d_depositschemeaccountheadmapping.LastModifiedOn IsNot Nothing Then
                If d_depositschemeaccountheadmapping.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, d_depositschemeaccountheadmapping.LastModifiedOn)
                End If
            End If

            ' The key is bound only for the key-based where clause. Criteria text has no
            ' placeholders, so any values it needs must already be written into the string.
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeAcountHeadMappingId"), DbType.Int32, d_depositschemeaccountheadmapping.DepositSchemeAcountHeadMappingId)
            End If


            ' Returns ExecuteNonQuery's affected count. That is 1 when the key matches, 0 when no
            ' row has that key, and possibly more when a criteria matches several rows.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert, the connection is closed only when no transaction was given. A
                ' caller's transaction keeps its connection open until the caller finishes.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = System.Data.ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

#End Region

#Region "Delete Methods"
		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping) As Integer
			' Deletes the row whose key equals the object's DepositSchemeAcountHeadMappingId, with
			' no transaction and the default connection.
			Return Delete(d_depositschemeaccountheadmapping, Nothing, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction) As Integer
			' Key-based delete that runs inside the caller's transaction.
			Return Delete(d_depositschemeaccountheadmapping, Nothing, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
			' Key-based delete inside the caller's transaction, with the command built from the
			' named connection string.
			Return Delete(d_depositschemeaccountheadmapping, Nothing, transaction, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String) As Integer
			' The criteria-only overloads pass Nothing for the object, so they depend on a
			' non-empty criteria. With an empty one, the main Delete would try to read the key
			' from a Nothing object.
			Return Delete(Nothing, criteria, Nothing, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
			' Criteria-based delete against the named connection, with no transaction.
			Return Delete(Nothing, criteria, Nothing, connectionStringName)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
			' Criteria-based delete inside the caller's transaction, using the default connection.
			Return Delete(Nothing, criteria, transaction, String.Empty)
		End Function

		''' <summary>
		''' Deletes records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Delete(ByVal d_depositschemeaccountheadmapping As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            ' Every Delete overload ends here. It returns the number of rows removed.
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dbCommand As DbCommand
            Dim sqlCommand As String

            Dim sqlCommandBuilder As New StringBuilder
            sqlCommandBuilder.AppendFormat("delete from d_DepositSchemeAccountHeadMapping")

            ' With empty criteria, only the row whose key matches the object is deleted. Otherwise
            ' the raw criteria decides which rows go; for example, "DepositSchemeId = 3" removes
            ' every mapping for that scheme.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommandBuilder.AppendFormat(" where DepositSchemeAcountHeadMappingId =  {0}", db.BuildParameterName("DepositSchemeAcountHeadMappingId"))
            Else
                sqlCommandBuilder.AppendFormat(" where {0}", criteria)
            End If

            sqlCommand = sqlCommandBuilder.ToString()

            dbCommand = db.GetSqlStringCommand(sqlCommand)

            If String.IsNullOrEmpty(criteria) Then
                ' The key parameter is bound only when the key placeholder was written into the
                ' text above.
                db.AddInParameter(dbCommand, db.BuildParameterName("DepositSchemeAcountHeadMappingId"), DbType.Int32, d_depositschemeaccountheadmapping.DepositSchemeAcountHeadMappingId)
            End If


            ' Without a transaction the delete takes effect on its own. With one, it stays pending
            ' until the caller commits or rolls back.
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If

            Catch ex As Exception
                Throw ex

            Finally
                ' The connection is closed here only when this method owns it. A connection tied
                ' to a transaction is left to the caller.
                If transaction Is Nothing Then
                    If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function
#End Region

#Region "Retrieve Methods"
		''' <summary>
		''' Retrieves records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			' Without criteria every row of the table is read. With criteria, for example
			' "AccountHeadId = 7", the query becomes "select * from
			' d_DepositSchemeAccountHeadMapping where AccountHeadId = 7".
			Dim sqlCommand As String = "select * from d_DepositSchemeAccountHeadMapping"

			If Not String.IsNullOrEmpty(criteria) Then
				sqlCommand &= " where " & criteria
			End If

            ' Same connection choice as the write methods: an empty name uses
            ' ConfigManager.ConnectionStringName.
            Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
            End If


            Dim dataReader As DbDataReader = Nothing

            Try

                ' The reader runs outside any transaction and keeps its connection in use until it
                ' is closed in the Finally block.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), System.Data.Common.DbDataReader)
                ' BuildList consumes every row before returning, so closing the reader afterwards
                ' loses nothing. A query with no matches yields an empty list, not Nothing.
                Return BuildList(dataReader)

            Catch ex As Exception
                Throw ex
            Finally
                ' If ExecuteReader itself threw, dataReader is still Nothing, so it is closed only
                ' when it was actually opened and is not already closed.
                If dataReader IsNot Nothing AndAlso dataReader.IsClosed = False Then
                    dataReader.Close()
                End If

            End Try
        End Function

		''' <summary>
		''' Retrieves all records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			' Reads the whole table from the default connection.
			Return Retrieve(String.Empty, String.Empty)
		End Function

		''' <summary>
		''' Retrieves records from the d_DepositSchemeAccountHeadMapping table.
		''' </summary><remarks></remarks>
		Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			' Filters with the given criteria on the default connection. An empty criteria reads
			' every row.
			Return Retrieve(criteria, String.Empty)
		End Function

		''' <summary>
		''' Retrieves a record from the d_DepositSchemeAccountHeadMapping table by its primary key.
		''' </summary><remarks></remarks>
		Public Shared Function RetrieveByKey(ByVal depositschemeacountheadmappingid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

			' The key is formatted into the criteria text; for example, 42 gives
			' "DepositSchemeAcountHeadMappingId = 42". Since the value is an Integer, the text can
			' only contain digits and a minus sign.
			Dim d_depositschemeaccountheadmappingList As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping) = Retrieve(String.Format("DepositSchemeAcountHeadMappingId = {0}", depositschemeacountheadmappingid), connectionStringName)

			' When no row has that key, the result is Nothing, so callers must check for Nothing.
			' If several rows somehow matched, only the first one read is returned.
			If d_depositschemeaccountheadmappingList.Count = 0 Then
                Return Nothing
            End If

			Return d_depositschemeaccountheadmappingList(0)

		End Function

		''' <summary>
		''' Retrieves a record from the d_DepositSchemeAccountHeadMapping table by its primary key.
		''' </summary><remarks></remarks>
		Public Shared Function RetrieveByKey(ByVal depositschemeacountheadmappingid As Integer) As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

			' Key lookup against the default connection.
			Return RetrieveByKey(depositschemeacountheadmappingid, String.Empty)

		End Function

		''' <summary>
		''' Maps each reader row to a new model instance by column name. The reader must expose all
		''' seven columns read below, or the name lookup throws.
		''' </summary>
		Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			Dim d_depositschemeaccountheadmappingList As New List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			While dataReader.Read

				Dim d_depositschemeaccountheadmappingInstance As New Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

				' A NULL column is skipped and leaves the property at its initial value. Calling
				' CType on DBNull would throw instead.
				If Not IsDBNull(dataReader("DepositSchemeAcountHeadMappingId")) Then
                    d_depositschemeaccountheadmappingInstance.DepositSchemeAcountHeadMappingId = CType(dataReader("DepositSchemeAcountHeadMappingId"), Integer)
				End If

				If Not IsDBNull(dataReader("AccountHeadId")) Then
                    d_depositschemeaccountheadmappingInstance.AccountHeadId = CType(dataReader("AccountHeadId"), Integer)
				End If

				If Not IsDBNull(dataReader("DepositSchemeId")) Then
                    d_depositschemeaccountheadmappingInstance.DepositSchemeId = CType(dataReader("DepositSchemeId"), Integer)
				End If

				If Not IsDBNull(dataReader("CreatedBy")) Then
                    d_depositschemeaccountheadmappingInstance.CreatedBy = CType(dataReader("CreatedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("CreatedOn")) Then
                    ' The reader returns a DateTime, which is stored straight into the date
                    ' property.
                    d_depositschemeaccountheadmappingInstance.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
				End If

				If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    d_depositschemeaccountheadmappingInstance.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
				End If

				If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    d_depositschemeaccountheadmappingInstance.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
				End If

				' Rows are added in the order the reader returns them. The select has no order by,
				' so that order is whatever the database supplies.
				d_depositschemeaccountheadmappingList.Add(d_depositschemeaccountheadmappingInstance)

			End While

			Return d_depositschemeaccountheadmappingList

		End Function

		''' <summary>
		''' Converts a DataTable into a list of d_DepositSchemeAccountHeadMapping objects.
		''' </summary><remarks></remarks>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)

			' Unlike Retrieve, an empty table gives Nothing rather than an empty list, so callers
			' of this method must test for Nothing.
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim d_depositschemeaccountheadmappingList As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping) = New List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)
			Dim d_depositschemeaccountheadmappingInstance As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping = New Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

			' The property list is read once by reflection and reused for every row. Every public
			' property, the key included, needs a column of the same name in the table, or the
			' DataRow lookup throws.
			Dim properties As PropertyInfo() = d_depositschemeaccountheadmappingInstance.GetType.GetProperties()

			Dim dr As DataRow

			For i As Integer = 0 To dt.Rows.Count - 1

				dr = dt.Rows(i)

				' A new instance is made for each row, so the list entries share no state. The
				' instance created before the loop served only to obtain the type.
				d_depositschemeaccountheadmappingInstance = New Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

				For Each pi As PropertyInfo In properties

					' DBNull becomes Nothing. Other values go to SetValue unconverted, so each
					' column's type must match the property's type (or its underlying type for
					' nullable properties). For example, an Int32 column fits a nullable Integer
					' property, while an Int64 column would make SetValue throw.
					If dr(pi.Name) Is DBNull.Value Then
						pi.SetValue(d_depositschemeaccountheadmappingInstance, Nothing, Nothing)
					Else
						pi.SetValue(d_depositschemeaccountheadmappingInstance, dr(pi.Name), Nothing)
					End If

				Next

				d_depositschemeaccountheadmappingList.Add(d_depositschemeaccountheadmappingInstance)

			Next

			d_depositschemeaccountheadmappingInstance = Nothing
			properties = Nothing

			Return d_depositschemeaccountheadmappingList

		End Function

		''' <summary>
		''' Does the reverse of ToListOfObjects: one column per public property and one row per
		''' object. An empty list returns Nothing, and the columns are taken from the first
		''' element's runtime type.
		''' </summary>
		Public Shared Function ToDataTable(ByVal d_depositschemeaccountheadmappingList As List(Of Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping)) As DataTable

			If d_depositschemeaccountheadmappingList.Count = 0 Then
				Return Nothing
			End If

			Dim properties As PropertyInfo() = d_depositschemeaccountheadmappingList(0).GetType.GetProperties
			Dim dt As DataTable = New DataTable
			Dim dr As DataRow
			Dim d_depositschemeaccountheadmappingInstance As Pelravia.Bank.Model.d_DepositSchemeAccountHeadMapping

			For Each pi As PropertyInfo In properties

				' DataColumn does not accept Nullable types, so a generic property type is
				' replaced by its type argument. Nullable(Of Integer) prints as
				' "System.Nullable`1[System.Int32]"; the text from "[" onward with the brackets
				' removed is "System.Int32". Type.GetType then resolves that name without throwing
				' on failure and ignoring case.
				If pi.PropertyType.IsGenericType Then
					dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
				End If

			Next

			For i As Integer = 0 To d_depositschemeaccountheadmappingList.Count - 1

				d_depositschemeaccountheadmappingInstance = d_depositschemeaccountheadmappingList(i)
				dr = dt.NewRow

				For Each pi As PropertyInfo In properties

					' Nothing is stored as DBNull.Value, because the columns use the underlying
					' value types and cannot hold Nothing. Every other value is copied as it is.
					If pi.GetValue(d_depositschemeaccountheadmappingInstance, Nothing) Is Nothing Then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(d_depositschemeaccountheadmappingInstance, Nothing)
					End If

				Next

				' Each row is added only after every property column has been filled for that
				' object.
				dt.Rows.Add(dr)

			Next

			dr = Nothing
			properties = Nothing

			Return dt

		End Function

#End Region

	End Class

End Namespace
