#Region "Namespace and References"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' Maps x_BatchTransaction objects to rows of the x_BatchTransaction table and back, using the
	''' Enterprise Library Database object and SQL text built at run time. Each operation has a
	''' chain of overloads that fill in defaults and pass the call to one full method. That method
	''' picks the database by connection-string name, using the configured default when no name is
	''' given. It then builds a parameterized command and runs it either alone or inside a caller's
	''' DbTransaction. Reads go through Retrieve, which hands a data reader to BuildList to turn
	''' each row into an object, and two reflection helpers convert between lists of these objects
	''' and DataTables by matching property names to column names. The class keeps no state, so
	''' every call creates its own Database and command.
	''' </summary>
	Public Class x_BatchTransactionDalc

#Region "Insert Method"

        ''' <summary>
        ''' Inserts using the default connection and no transaction. The new key is written to a
        ''' local variable and then dropped, so a caller that needs the key must use an overload
        ''' with the ByRef BatchTransactionId.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction)

            Dim BatchTransactionId As Integer = 0
            Insert(x_batchtransaction, Nothing, String.Empty, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Works like the overload above but uses the named connection string. An empty name falls
        ''' back to the configured default inside the full Insert.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal connectionStringName As String)

            Dim BatchTransactionId As Integer = 0
            Insert(x_batchtransaction, Nothing, connectionStringName, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Hands the generated identity back through BatchTransactionId, using the default
        ''' connection and no transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByRef BatchTransactionId As Integer)

            Insert(x_batchtransaction, Nothing, String.Empty, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Uses the named connection and also returns the generated key, without a transaction.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal connectionStringName As String, ByRef BatchTransactionId As Integer)

            Insert(x_batchtransaction, Nothing, connectionStringName, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Runs inside the caller's transaction and returns the new key. The caller keeps ownership
        ''' of the transaction and its connection and must commit or roll back afterwards.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction, ByRef BatchTransactionId As Integer)

            Insert(x_batchtransaction, transaction, String.Empty, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Uses the caller's transaction and the named connection string. The generated key goes
        ''' into a local variable that is discarded.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim BatchTransactionId As Integer = 0
            Insert(x_batchtransaction, transaction, connectionStringName, BatchTransactionId)

        End Sub

        ''' <summary>
        ''' Uses the caller's transaction and the default connection name, and discards the key.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction)

            Dim BatchTransactionId As Integer = 0
            Insert(x_batchtransaction, transaction, String.Empty, BatchTransactionId)

		End Sub

		''' <summary>
		''' Builds one SQL batch: an INSERT over 23 columns followed by SELECT SCOPE_IDENTITY(). It
		''' binds one parameter per column and writes the identity value returned by the batch into
		''' BatchTransactionId. BatchTransactionId is not in the column list, so the table is
		''' expected to generate it.
		''' </summary>
		Public Shared Sub Insert(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef BatchTransactionId As Integer)

            Dim database As Database
            ' Both an empty name and Nothing fall back to ConfigManager.ConnectionStringName. This
            ' is why the short overloads pass String.Empty instead of a real name.
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder()

            sqlCommand.Append("insert into x_BatchTransaction(")
			' The column list and the placeholder list below must stay in the same order and have
			' the same count (23). Adding a column means changing this line, adding a placeholder
			' line and adding a parameter block.
			sqlCommand.Append("[BatchId], [AccountId], [TransactionType], [TransactionAmount], [ModeOfTransactionCode], [TransactionDescriptionId], [Remarks], [EnteredBy], [PassFlag], [ChequeNumber], [ChequeDate], [ChequePaidTo], [OrgElementId], [AccountHeadId], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [isHostEntry], [isManyToMany], [InstrumentTypeId], [InstrumentId], [OtherReceivableId]")

            sqlCommand.Append(") values( ")
			
			' BuildParameterName adds the provider's parameter prefix; for a SQL Server database,
			' for example, BatchId becomes @BatchId. The same helper is called again when each
			' parameter is added, so the names in the SQL and in the parameter collection match.
			sqlCommand.AppendFormat("{0}", database.BuildParameterName("BatchId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("AccountId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("TransactionType"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("TransactionAmount"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("ModeOfTransactionCode"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("TransactionDescriptionId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("Remarks"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("EnteredBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("PassFlag"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("ChequeNumber"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("ChequeDate"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("ChequePaidTo"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("OrgElementId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("AccountHeadId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("CreatedOn"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedBy"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("LastModifiedOn"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("isHostEntry"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("isManyToMany"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("InstrumentTypeId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("InstrumentId"))
			sqlCommand.AppendFormat(", {0}", database.BuildParameterName("OtherReceivableId"))
			sqlCommand.Append(")")
            ' SCOPE_IDENTITY runs in the same batch and scope as the insert. The scalar read by
            ' ExecuteScalar is therefore the identity generated by this row, not one produced by a
            ' trigger or by another session.
            sqlCommand.Append(" select scope_identity()")

            cmd = database.GetSqlStringCommand(sqlCommand.ToString())

			' This one variable is reused for every parameter below; Objectvalue in the
			' AddInParameter calls is the same variable, because Visual Basic names are not
			' case-sensitive. A Nullable property with no value is sent as DBNull, so the column
			' receives NULL.
			Dim objectValue As Object
			If x_batchtransaction.BatchId.HasValue Then
				objectValue = x_batchtransaction.BatchId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("BatchId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.AccountId.HasValue Then
				objectValue = x_batchtransaction.AccountId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.TransactionType.HasValue Then
				objectValue = x_batchtransaction.TransactionType
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Int32, Objectvalue)

			If x_batchtransaction.TransactionAmount.HasValue Then
				objectValue = x_batchtransaction.TransactionAmount
			Else
				objectValue = DBNull.Value
			End If
			' The amount is sent as given, so Decimal.MinValue is stored as a number here. Only
			' Update turns the MinValue values of Int32 and Decimal into NULL.
			database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, Objectvalue)

			If x_batchtransaction.ModeOfTransactionCode.HasValue Then
				objectValue = x_batchtransaction.ModeOfTransactionCode
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, Objectvalue)

			If x_batchtransaction.TransactionDescriptionId.HasValue Then
				objectValue = x_batchtransaction.TransactionDescriptionId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, Objectvalue)

			' Strings are tested only with IsNot Nothing. An empty string is stored as an empty
			' string; only Nothing becomes NULL.
			If x_batchtransaction.Remarks IsNot Nothing Then
				objectValue = x_batchtransaction.Remarks
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, Objectvalue)

			If x_batchtransaction.EnteredBy.HasValue Then
				objectValue = x_batchtransaction.EnteredBy
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, Objectvalue)

			If x_batchtransaction.PassFlag.HasValue Then
				objectValue = x_batchtransaction.PassFlag
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("PassFlag"), DbType.Boolean, Objectvalue)

			If x_batchtransaction.ChequeNumber IsNot Nothing Then
				objectValue = x_batchtransaction.ChequeNumber
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ChequeNumber"), DbType.String, Objectvalue)

			' A date that is set but equals DateTime.MinValue is treated as unset and stored as
			' NULL. CreatedOn and LastModifiedOn below follow the same rule.
			If x_batchtransaction.ChequeDate.HasValue AndAlso x_batchtransaction.ChequeDate.Value <> DateTime.MinValue Then
				objectValue = x_batchtransaction.ChequeDate
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ChequeDate"), DbType.DateTime, Objectvalue)

			If x_batchtransaction.ChequePaidTo IsNot Nothing Then
				objectValue = x_batchtransaction.ChequePaidTo
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("ChequePaidTo"), DbType.String, Objectvalue)

			If x_batchtransaction.OrgElementId.HasValue Then
				objectValue = x_batchtransaction.OrgElementId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.AccountHeadId.HasValue Then
				objectValue = x_batchtransaction.AccountHeadId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.CreatedBy.HasValue Then
				objectValue = x_batchtransaction.CreatedBy
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, Objectvalue)

			If x_batchtransaction.CreatedOn.HasValue AndAlso x_batchtransaction.CreatedOn.Value <> DateTime.MinValue Then
				objectValue = x_batchtransaction.CreatedOn
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, Objectvalue)

			If x_batchtransaction.LastModifiedBy.HasValue Then
				objectValue = x_batchtransaction.LastModifiedBy
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, Objectvalue)

			If x_batchtransaction.LastModifiedOn.HasValue AndAlso x_batchtransaction.LastModifiedOn.Value <> DateTime.MinValue Then
				objectValue = x_batchtransaction.LastModifiedOn
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, Objectvalue)

			If x_batchtransaction.isHostEntry.HasValue Then
				objectValue = x_batchtransaction.isHostEntry
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("isHostEntry"), DbType.Boolean, Objectvalue)

			If x_batchtransaction.isManyToMany.HasValue Then
				objectValue = x_batchtransaction.isManyToMany
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("isManyToMany"), DbType.Boolean, Objectvalue)

			If x_batchtransaction.InstrumentTypeId.HasValue Then
				objectValue = x_batchtransaction.InstrumentTypeId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.InstrumentId.HasValue Then
				objectValue = x_batchtransaction.InstrumentId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("InstrumentId"), DbType.Int32, Objectvalue)

			If x_batchtransaction.OtherReceivableId.HasValue Then
				objectValue = x_batchtransaction.OtherReceivableId
			Else
				objectValue = DBNull.Value
			End If
			database.AddInParameter(cmd, database.BuildParameterName("OtherReceivableId"), DbType.Int32, Objectvalue)
            ' Without a transaction, Enterprise Library runs the command on a connection of its
            ' own; with one, the command joins the caller's transaction. ExecuteScalar returns an
            ' Object, which is converted to Integer on assignment; for example, an identity of
            ' 1042 comes back as 1042.
            Try
                If transaction Is Nothing Then
                    BatchTransactionId = database.ExecuteScalar(cmd)
                Else
                    BatchTransactionId = database.ExecuteScalar(cmd, transaction)

                End If
            Catch ex As Exception
                ' Rethrows the caught exception object, so callers see the original exception
                ' type. The Finally block runs before the exception leaves the method.
                Throw ex
            Finally
                ' A connection is closed only when this method could own it. When a transaction is
                ' passed in, its connection belongs to the caller and must stay open until the
                ' caller commits or rolls back.
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub
#End Region

#Region "Update Method"
        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction) As Integer
            ' Passing Nothing for criteria makes the full Update match on
            ' x_batchtransaction.BatchTransactionId, so the object's key must already be set.
            Dim RowsAffected As Integer = Update(x_batchtransaction, Nothing, Nothing, String.Empty)
            Return RowsAffected
        End Function

        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction) As Integer
            Dim RowsAffected As Integer = Update(x_batchtransaction, Nothing, transaction, String.Empty)
            Return RowsAffected
        End Function

        ''' <summary>
        ''' Uses the named connection and the caller's transaction; the object's key still decides
        ''' which row changes.
        ''' </summary>
        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim RowsAffected As Integer = Update(x_batchtransaction, Nothing, transaction, connectionStringName)
            Return RowsAffected
        End Function

        ''' <summary>
        ''' criteria replaces the key match entirely, so every row it selects receives the same SET
        ''' values.
        ''' </summary>
        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal criteria As String) As Integer
            Dim RowsAffected As Integer = Update(x_batchtransaction, criteria, Nothing, String.Empty)
            Return RowsAffected
        End Function

        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim RowsAffected As Integer = Update(x_batchtransaction, criteria, Nothing, connectionStringName)
            Return RowsAffected
        End Function

        ''' <summary>
        ''' Combining criteria with a transaction lets several rows change within the caller's unit
        ''' of work.
        ''' </summary>
        Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim RowsAffected As Integer = Update(x_batchtransaction, criteria, transaction, String.Empty)
            Return RowsAffected
        End Function

		Public Shared Function Update(ByVal x_batchtransaction As x_BatchTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder()

            If x_batchtransaction.BatchId.HasValue Then
                ' Puts a comma before every assignment except the first. Testing the builder's
                ' text works because, until the WHERE clause is added, the builder holds nothing
                ' but the SET list.
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("BatchId = {0}", database.BuildParameterName("BatchId"))
            End If

            If x_batchtransaction.AccountId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AccountId = {0}", database.BuildParameterName("AccountId"))
            End If

            If x_batchtransaction.TransactionType.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionType = {0}", database.BuildParameterName("TransactionType"))
            End If

            If x_batchtransaction.TransactionAmount.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionAmount = {0}", database.BuildParameterName("TransactionAmount"))
            End If

            If x_batchtransaction.ModeOfTransactionCode.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ModeOfTransactionCode = {0}", database.BuildParameterName("ModeOfTransactionCode"))
            End If

            If x_batchtransaction.TransactionDescriptionId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("TransactionDescriptionId = {0}", database.BuildParameterName("TransactionDescriptionId"))
            End If

            If x_batchtransaction.Remarks IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("Remarks = {0}", database.BuildParameterName("Remarks"))
            End If

            If x_batchtransaction.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("EnteredBy = {0}", database.BuildParameterName("EnteredBy"))
            End If

            If x_batchtransaction.PassFlag.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("PassFlag = {0}", database.BuildParameterName("PassFlag"))
            End If

            If x_batchtransaction.ChequeNumber IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ChequeNumber = {0}", database.BuildParameterName("ChequeNumber"))
            End If

            ' HasValue alone decides whether ChequeDate goes into the SET list. A MinValue date is
            ' still listed here and becomes NULL when its parameter is bound further down.
            If x_batchtransaction.ChequeDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ChequeDate = {0}", database.BuildParameterName("ChequeDate"))
            End If

            If x_batchtransaction.ChequePaidTo IsNot Nothing Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("ChequePaidTo = {0}", database.BuildParameterName("ChequePaidTo"))
            End If

            If x_batchtransaction.OrgElementId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("OrgElementId = {0}", database.BuildParameterName("OrgElementId"))
            End If

            If x_batchtransaction.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("AccountHeadId = {0}", database.BuildParameterName("AccountHeadId"))
            End If

            If x_batchtransaction.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedBy = {0}", database.BuildParameterName("CreatedBy"))
            End If

            If x_batchtransaction.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("CreatedOn = {0}", database.BuildParameterName("CreatedOn"))
            End If

            If x_batchtransaction.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedBy = {0}", database.BuildParameterName("LastModifiedBy"))
            End If

            If x_batchtransaction.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("LastModifiedOn = {0}", database.BuildParameterName("LastModifiedOn"))
            End If

            If x_batchtransaction.isHostEntry.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("isHostEntry = {0}", database.BuildParameterName("isHostEntry"))
            End If

            If x_batchtransaction.isManyToMany.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("isManyToMany = {0}", database.BuildParameterName("isManyToMany"))
            End If

            If x_batchtransaction.InstrumentTypeId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("InstrumentTypeId = {0}", database.BuildParameterName("InstrumentTypeId"))
            End If

            If x_batchtransaction.InstrumentId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("InstrumentId = {0}", database.BuildParameterName("InstrumentId"))
            End If

            If x_batchtransaction.OtherReceivableId.HasValue Then
                If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then sqlCommand.Append(", ")
                sqlCommand.AppendFormat("OtherReceivableId = {0}", database.BuildParameterName("OtherReceivableId"))
            End If

            ' When there is nothing to set, the method returns 0 without running any command.
            ' Callers cannot tell this result from a WHERE clause that matched no rows.
            If sqlCommand.Length = 0 Then
                Return 0
            End If

            ' Empty criteria matches the object's own BatchTransactionId. Otherwise criteria is
            ' placed into the SQL text exactly as written, so it must be a complete condition
            ' carrying its own values and no parameter names.
            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat("  where  BatchTransactionId = {0}", database.BuildParameterName("BatchTransactionId"))
            Else
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If
            ' The UPDATE keyword is inserted last, at position 0, because the comma logic above
            ' needs the builder to hold only the SET list while it runs.
            sqlCommand.Insert(0, "update x_BatchTransaction set ")

            cmd = database.GetSqlStringCommand(sqlCommand.ToString())


            ' Each guard here must mirror the guard that added the matching SET entry above, so
            ' every placeholder in the SQL gets exactly one parameter. If the two sets of guards
            ' drift apart, the command carries a parameter it does not use or lacks one it needs.
            If x_batchtransaction.BatchId.HasValue Then
                ' Int32.MinValue means "set this column to NULL"; for example, AccountId =
                ' Int32.MinValue writes AccountId = NULL instead of the number.
                If x_batchtransaction.BatchId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("BatchId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("BatchId"), DbType.Int32, x_batchtransaction.BatchId)
                End If
            End If

            If x_batchtransaction.AccountId.HasValue Then
                If x_batchtransaction.AccountId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("AccountId"), DbType.Int32, x_batchtransaction.AccountId)
                End If
            End If

            If x_batchtransaction.TransactionType.HasValue Then
                If x_batchtransaction.TransactionType.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionType"), DbType.Int32, x_batchtransaction.TransactionType)
                End If
            End If

            If x_batchtransaction.TransactionAmount.HasValue Then
                ' Decimal.MinValue plays the same role for the amount, clearing TransactionAmount
                ' to NULL.
                If x_batchtransaction.TransactionAmount.Value = Decimal.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionAmount"), DbType.Decimal, x_batchtransaction.TransactionAmount)
                End If
            End If

            If x_batchtransaction.ModeOfTransactionCode.HasValue Then
                If x_batchtransaction.ModeOfTransactionCode.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("ModeOfTransactionCode"), DbType.Int32, x_batchtransaction.ModeOfTransactionCode)
                End If
            End If

            If x_batchtransaction.TransactionDescriptionId.HasValue Then
                If x_batchtransaction.TransactionDescriptionId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("TransactionDescriptionId"), DbType.Int32, x_batchtransaction.TransactionDescriptionId)
                End If
            End If

            ' Strings have no special value, so Remarks, ChequeNumber and ChequePaidTo are written
            ' as given, an empty string included.
            If x_batchtransaction.Remarks IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("Remarks"), DbType.String, x_batchtransaction.Remarks)
            End If

            If x_batchtransaction.EnteredBy.HasValue Then
                If x_batchtransaction.EnteredBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("EnteredBy"), DbType.Int32, x_batchtransaction.EnteredBy)
                End If
            End If

            ' Booleans have no special value either, so PassFlag, isHostEntry and isManyToMany can
            ' only be left unchanged or set to True or False.
            If x_batchtransaction.PassFlag.HasValue Then
                database.AddInParameter(cmd, database.BuildParameterName("PassFlag"), DbType.Boolean, x_batchtransaction.PassFlag)
            End If

            If x_batchtransaction.ChequeNumber IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("ChequeNumber"), DbType.String, x_batchtransaction.ChequeNumber)
            End If

            If x_batchtransaction.ChequeDate.HasValue Then
                ' DateTime.MinValue clears the date column to NULL, matching how Insert stores
                ' such a date.
                If x_batchtransaction.ChequeDate.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("ChequeDate"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("ChequeDate"), DbType.DateTime, x_batchtransaction.ChequeDate)
                End If
            End If

            If x_batchtransaction.ChequePaidTo IsNot Nothing Then
                database.AddInParameter(cmd, database.BuildParameterName("ChequePaidTo"), DbType.String, x_batchtransaction.ChequePaidTo)
            End If

            If x_batchtransaction.OrgElementId.HasValue Then
                If x_batchtransaction.OrgElementId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("OrgElementId"), DbType.Int32, x_batchtransaction.OrgElementId)
                End If
            End If

            If x_batchtransaction.AccountHeadId.HasValue Then
                If x_batchtransaction.AccountHeadId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("AccountHeadId"), DbType.Int32, x_batchtransaction.AccountHeadId)
                End If
            End If

            If x_batchtransaction.CreatedBy.HasValue Then
                If x_batchtransaction.CreatedBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedBy"), DbType.Int32, x_batchtransaction.CreatedBy)
                End If
            End If

            If x_batchtransaction.CreatedOn.HasValue Then
                If x_batchtransaction.CreatedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("CreatedOn"), DbType.DateTime, x_batchtransaction.CreatedOn)
                End If
            End If

            If x_batchtransaction.LastModifiedBy.HasValue Then
                If x_batchtransaction.LastModifiedBy.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedBy"), DbType.Int32, x_batchtransaction.LastModifiedBy)
                End If
            End If

            If x_batchtransaction.LastModifiedOn.HasValue Then
                If x_batchtransaction.LastModifiedOn.Value = DateTime.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_batchtransaction.LastModifiedOn)
                End If
            End If

            If x_batchtransaction.isHostEntry.HasValue Then
                database.AddInParameter(cmd, database.BuildParameterName("isHostEntry"), DbType.Boolean, x_batchtransaction.isHostEntry)
            End If

            If x_batchtransaction.isManyToMany.HasValue Then
                database.AddInParameter(cmd, database.BuildParameterName("isManyToMany"), DbType.Boolean, x_batchtransaction.isManyToMany)
            End If

            If x_batchtransaction.InstrumentTypeId.HasValue Then
                If x_batchtransaction.InstrumentTypeId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("InstrumentTypeId"), DbType.Int32, x_batchtransaction.InstrumentTypeId)
                End If
            End If

            If x_batchtransaction.InstrumentId.HasValue Then
                If x_batchtransaction.InstrumentId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("InstrumentId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("InstrumentId"), DbType.Int32, x_batchtransaction.InstrumentId)
                End If
            End If

            If x_batchtransaction.OtherReceivableId.HasValue Then
                If x_batchtransaction.OtherReceivableId.Value = Int32.MinValue Then
                    database.AddInParameter(cmd, database.BuildParameterName("OtherReceivableId"), DbType.Int32, DBNull.Value)
                Else
                    database.AddInParameter(cmd, database.BuildParameterName("OtherReceivableId"), DbType.Int32, x_batchtransaction.OtherReceivableId)
                End If
            End If
            ' The key parameter is bound only when the WHERE clause uses it. With caller criteria
            ' there is no BatchTransactionId placeholder to fill.
            If String.IsNullOrEmpty(criteria) Then database.AddInParameter(cmd, database.BuildParameterName("BatchTransactionId"), DbType.Int32, x_batchtransaction.BatchTransactionId)

            Dim RowsAffected As Integer
            ' The connection rule is the same as in Insert: the connection is closed here only
            ' when no caller transaction supplied it.
            Try
                If transaction Is Nothing Then
                    RowsAffected = database.ExecuteNonQuery(cmd)
                Else
                    RowsAffected = database.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
                    End If
                End If
            End Try
            ' Returns the count from ExecuteNonQuery: for example, 1 for a key match, 0 when the
            ' key is not found, or any number when criteria is used.
            Return RowsAffected
        End Function
#End Region

#Region "Delete Method"
        ''' <summary>
        ''' Deletes the row whose key is x_batchtransaction.BatchTransactionId, using the default
        ''' connection.
        ''' </summary>
        Public Shared Function Delete(ByVal x_batchtransaction As x_BatchTransaction) As Integer
            Dim RowsAffected As Integer = Delete(x_batchtransaction, Nothing, Nothing, String.Empty)
            Return RowsAffected
        End Function

        ''' <summary>
        ''' Deletes by key inside the caller's transaction; the caller decides whether the delete is
        ''' committed.
        ''' </summary>
        Public Shared Function Delete(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction) As Integer
            Dim RowsAffected As Integer = Delete(x_batchtransaction, Nothing, transaction, String.Empty)
            Return RowsAffected
        End Function

        Public Shared Function Delete(ByVal x_batchtransaction As x_BatchTransaction, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim RowsAffected As Integer = Delete(x_batchtransaction, Nothing, transaction, connectionStringName)
            Return RowsAffected
        End Function

        ''' <summary>
        ''' The overloads that take only criteria pass Nothing for the object, so they need
        ''' non-empty criteria. With empty criteria, the full Delete reads BatchTransactionId from
        ''' Nothing and throws a NullReferenceException.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, String.Empty)
            Return RowsAffected
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim RowsAffected As Integer = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return RowsAffected
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim RowsAffected As Integer = Delete(Nothing, criteria, transaction, String.Empty)
            Return RowsAffected
        End Function

		''' <summary>
		''' Deletes either the single row keyed by the object's BatchTransactionId or every row that
		''' matches criteria, and returns the count. criteria takes precedence: when it is present,
		''' the object is never read.
		''' </summary>
		Public Shared Function Delete(ByVal x_batchtransaction As x_BatchTransaction, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim sqlCommand As New StringBuilder()
            sqlCommand.AppendFormat("delete from x_BatchTransaction")

            If String.IsNullOrEmpty(criteria) Then
                sqlCommand.AppendFormat(" where BatchTransactionId =  {0}", database.BuildParameterName("BatchTransactionId"))

            Else
                ' criteria is inserted into the SQL exactly as written, and every row it matches
                ' is removed.
                sqlCommand.AppendFormat(" where {0}", criteria)
            End If

            cmd = database.GetSqlStringCommand(sqlCommand.ToString())

            ' The key is bound only for the key form, mirroring the WHERE choice above.
            If String.IsNullOrEmpty(criteria) Then
				database.AddInParameter(cmd, database.BuildParameterName("BatchTransactionId"), DbType.Int32, x_batchtransaction.BatchTransactionId)
            End If

            Dim RowsAffected As Integer
            Try
                If transaction Is Nothing Then
                    RowsAffected = database.ExecuteNonQuery(cmd)
                Else
                    RowsAffected = database.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing Then
                    If cmd.Connection IsNot Nothing Then
                        If cmd.Connection.State = ConnectionState.Open Then
                            cmd.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return RowsAffected

        End Function
#End Region

#Region "Retrieve Methods"
        ''' <summary>
        ''' Runs select * with an optional WHERE clause taken verbatim from criteria and builds
        ''' every row through BuildList before the reader is closed. Empty criteria returns the
        ''' whole table. When no row matches, the result is an empty list, not Nothing.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_BatchTransaction)
            Dim sqlQuery As String = "select * from x_BatchTransaction"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery += " where " + criteria
            End If
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader must stay open until BuildList has consumed it. The return value is
                ' fully computed before the Finally block closes the reader.
                dataReader = DirectCast(database.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is also closed when BuildList throws partway through, so a failed
                ' conversion does not leave it open.
                If dataReader IsNot Nothing Then
                    If dataReader.IsClosed = False Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of x_BatchTransaction)
            Dim x_batchtransactionList As List(Of x_BatchTransaction) = Retrieve(String.Empty, String.Empty)
            Return x_batchtransactionList

        End Function

        ''' <summary>
        ''' Passes String.Empty so the default connection string is used.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_BatchTransaction)
            Dim x_batchtransactionList As List(Of x_BatchTransaction) = Retrieve(criteria, String.Empty)
            Return x_batchtransactionList

        End Function

        ''' <summary>
        ''' Formats the integer directly into the criteria; for example, 17 gives BatchTransactionId
        ''' = 17. Returns Nothing when no row matches, and otherwise the first row.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal batchtransactionid As Integer, ByVal connectionStringName As String) As x_BatchTransaction
            Dim x_batchtransactionList As List(Of x_BatchTransaction) = Retrieve(String.Format("BatchTransactionId = {0}", batchtransactionid), connectionStringName)
            If x_batchtransactionList.Count = 0 Then Return Nothing
            Return x_batchtransactionList(0)
        End Function

        ''' <summary>
        ''' Looks up by key using the default connection string.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal batchtransactionid As Integer) As x_BatchTransaction
            Dim x_batchtransaction As x_BatchTransaction = RetrieveByKey(batchtransactionid, String.Empty)
            Return x_batchtransaction

        End Function
#End Region

#Region "Build List Method"
        ''' <summary>
        ''' Reads the reader forward once, creating one object per row. Each column is read by name,
        ''' so the result set must contain every column listed here, which select * supplies; a
        ''' missing column makes the indexer throw. A NULL column leaves its property at the
        ''' default, which for the Nullable properties means no value.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_BatchTransaction)
            Dim x_batchtransactionList As New List(Of x_BatchTransaction)
            While dataReader.Read
                Dim x_batchtransaction As New x_BatchTransaction

                ' BatchTransactionId is read here even though Insert never writes it, because it
                ' is the key that Update, Delete and RetrieveByKey match on.
                If Not IsDBNull(dataReader("BatchTransactionId")) Then
                    ' CInt, CDec, CStr, CBool and CDate convert the boxed column value. A column
                    ' whose database type cannot convert to the property type throws here, and the
                    ' exception leaves the method without returning a list.
                    x_batchtransaction.BatchTransactionId = CInt(dataReader("BatchTransactionId"))
                End If


                If Not IsDBNull(dataReader("BatchId")) Then
                    x_batchtransaction.BatchId = CInt(dataReader("BatchId"))
                End If


                If Not IsDBNull(dataReader("AccountId")) Then
                    x_batchtransaction.AccountId = CInt(dataReader("AccountId"))
                End If


                If Not IsDBNull(dataReader("TransactionType")) Then
                    x_batchtransaction.TransactionType = CInt(dataReader("TransactionType"))
                End If


                If Not IsDBNull(dataReader("TransactionAmount")) Then
                    x_batchtransaction.TransactionAmount = CDec(dataReader("TransactionAmount"))
                End If


                If Not IsDBNull(dataReader("ModeOfTransactionCode")) Then
                    x_batchtransaction.ModeOfTransactionCode = CInt(dataReader("ModeOfTransactionCode"))
                End If


                If Not IsDBNull(dataReader("TransactionDescriptionId")) Then
                    x_batchtransaction.TransactionDescriptionId = CInt(dataReader("TransactionDescriptionId"))
                End If


                If Not IsDBNull(dataReader("Remarks")) Then
                    x_batchtransaction.Remarks = CStr(dataReader("Remarks"))
                End If


                If Not IsDBNull(dataReader("EnteredBy")) Then
                    x_batchtransaction.EnteredBy = CInt(dataReader("EnteredBy"))
                End If


                If Not IsDBNull(dataReader("PassFlag")) Then
                    x_batchtransaction.PassFlag = CBool(dataReader("PassFlag"))
                End If


                If Not IsDBNull(dataReader("ChequeNumber")) Then
                    x_batchtransaction.ChequeNumber = CStr(dataReader("ChequeNumber"))
                End If


                If Not IsDBNull(dataReader("ChequeDate")) Then
                    x_batchtransaction.ChequeDate = CDate(dataReader("ChequeDate"))
                End If


                If Not IsDBNull(dataReader("ChequePaidTo")) Then
                    x_batchtransaction.ChequePaidTo = CStr(dataReader("ChequePaidTo"))
                End If


                If Not IsDBNull(dataReader("OrgElementId")) Then
                    x_batchtransaction.OrgElementId = CInt(dataReader("OrgElementId"))
                End If


                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    x_batchtransaction.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If


                If Not IsDBNull(dataReader("CreatedBy")) Then
                    x_batchtransaction.CreatedBy = CInt(dataReader("CreatedBy"))
                End If


                If Not IsDBNull(dataReader("CreatedOn")) Then
                    x_batchtransaction.CreatedOn = CDate(dataReader("CreatedOn"))
                End If


                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    x_batchtransaction.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If


                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    x_batchtransaction.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If


                If Not IsDBNull(dataReader("isHostEntry")) Then
                    x_batchtransaction.isHostEntry = CBool(dataReader("isHostEntry"))
                End If


                If Not IsDBNull(dataReader("isManyToMany")) Then
                    x_batchtransaction.isManyToMany = CBool(dataReader("isManyToMany"))
                End If


                If Not IsDBNull(dataReader("InstrumentTypeId")) Then
                    x_batchtransaction.InstrumentTypeId = CInt(dataReader("InstrumentTypeId"))
                End If


                If Not IsDBNull(dataReader("InstrumentId")) Then
                    x_batchtransaction.InstrumentId = CInt(dataReader("InstrumentId"))
                End If


                If Not IsDBNull(dataReader("OtherReceivableId")) Then
                    x_batchtransaction.OtherReceivableId = CInt(dataReader("OtherReceivableId"))
                End If

                x_batchtransactionList.Add(x_batchtransaction)

            End While

            ' Rows come back in the order the database returned them. The query has no ORDER BY,
            ' so that order is not guaranteed.
            Return x_batchtransactionList

        End Function
#End Region

#Region "Built DataTable"
        ''' <summary>
        ''' Builds objects from a DataTable by reflection, copying each public property from the
        ''' column with the same name. An empty table returns Nothing rather than an empty list.
        ''' Every public property needs a matching column, or dr(pi.Name) throws. Each non-null
        ''' value must be directly assignable: an Int32 column fits a Nullable(Of Integer) property,
        ''' but an Int64 column does not.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_BatchTransaction)
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim x_batchtransactionList As New List(Of x_BatchTransaction)
                ' This first instance only supplies the type for GetProperties; the loop creates a
                ' new object for each row.
                Dim x_batchtransaction As New x_BatchTransaction()
                Dim dr As DataRow
                Dim t As Type = x_batchtransaction.GetType()
                Dim props() As PropertyInfo = t.GetProperties()

                ' Rows are read by index and each one gets its own object, so the returned list
                ' has dt.Rows.Count items in table order.
                For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                    dr = CType(dt.Rows(i), DataRow)
                    x_batchtransaction = New x_BatchTransaction()

                    For Each pi As PropertyInfo In props

                        ' DBNull becomes Nothing, which clears a Nullable or reference property; a
                        ' non-nullable value-type property is set to its default instead.
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(x_batchtransaction, Nothing, Nothing)
                        Else
                            pi.SetValue(x_batchtransaction, dr(pi.Name), Nothing)
                        End If

                    Next
                    x_batchtransactionList.Add(x_batchtransaction)
                Next

                ' These assignments only drop local references; the returned list still holds the
                ' objects built in the loop.
                x_batchtransaction = Nothing
                t = Nothing
                props = Nothing
                Return x_batchtransactionList

            End If

        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per item. An empty
        ''' list returns Nothing. The set of columns is taken from the type of element 0 alone.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_batchtransactionList As List(Of x_BatchTransaction)) As DataTable
            If x_batchtransactionList.Count = 0 Then
                Return Nothing
            Else
                Dim props() As PropertyInfo = x_batchtransactionList(0).GetType().GetProperties()
                Dim dataTableReturn As New DataTable()
                Dim dr As DataRow
                For i As Integer = 0 To props.Length - 1 Step 1
                    Dim prp As PropertyInfo = props(i)
                    ' DataColumn does not accept Nullable types, so for a generic property the
                    ' underlying type name is cut out of the type's string form.
                    ' System.Nullable`1[System.Int32] keeps the text from "[" onward,
                    ' [System.Int32]; removing the brackets leaves System.Int32, which
                    ' Type.GetType resolves without throwing and with case ignored.
                    If prp.PropertyType.IsGenericType Then
                        dataTableReturn.Columns.Add(New DataColumn(prp.Name, Type.GetType(prp.PropertyType.ToString().Substring(prp.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        dataTableReturn.Columns.Add(New DataColumn(prp.Name, prp.PropertyType))
                    End If
                Next

                ' Each item is read using the property list from element 0, so every item must be
                ' of that same type for GetValue to succeed.
                For i As Integer = 0 To x_batchtransactionList.Count - 1 Step 1
                    Dim x_batchtransactionRow As x_BatchTransaction = CType(x_batchtransactionList(i), x_BatchTransaction)
                    dr = dataTableReturn.NewRow()
                    For j As Integer = 0 To props.Length - 1 Step 1
                        Dim pi As PropertyInfo = props(j)
                        ' Nothing, including a Nullable with no value, is stored as DBNull so the
                        ' typed column accepts it. Any other value is copied as is, and GetValue
                        ' is called a second time to read it.
                        If pi.GetValue(x_batchtransactionRow, Nothing) Is Nothing Then
                            dr(pi.Name) = DBNull.Value
                        Else
                            dr(pi.Name) = pi.GetValue(x_batchtransactionRow, Nothing)
                        End If
                    Next
                    dataTableReturn.Rows.Add(dr)
                Next

                dr = Nothing
                props = Nothing
                Return dataTableReturn

            End If

        End Function
#End Region

	End Class
End Namespace
