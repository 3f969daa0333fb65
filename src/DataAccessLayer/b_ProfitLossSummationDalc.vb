#Region "Namespace Imports"

Imports System.Data.Common
Imports System.Reflection
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Maps b_ProfitLossSummation objects to and from rows of the b_ProfitLossSummation table,
    ''' using Enterprise Library's Database class and SQL text built at run time. Each family of
    ''' public overloads (Insert, Update, Delete, Retrieve) fills in defaults and forwards to one
    ''' full overload that does all the work. The defaults are no transaction, empty criteria and
    ''' the default connection name from ConfigManager. Writes run on the caller's transaction when
    ''' one is given; otherwise they close the command's connection afterwards. Reads go through
    ''' BuildList, which copies columns into properties by name, and two reflection helpers convert
    ''' between a DataTable and a list of these objects by matching column names to public property
    ''' names.
    ''' </summary>
    Public Class b_ProfitLossSummationDalc

#Region "Insert Methods"

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation)
            ' The new key that scope_identity returns is written into this local and then dropped.
            ' Callers who need it must use an overload that takes a ByRef id.
            Dim profitlosssummationId As Integer = 0
            Insert(b_profitlosssummation, Nothing, String.Empty, profitlosssummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' using the given connection.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal connectionStringName As String)
            Dim profitlosssummationId As Integer = 0
            Insert(b_profitlosssummation, Nothing, connectionStringName, profitlosssummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByRef ProfitLossSummationId As Integer)
            ' The caller's ByRef variable is passed straight through, so it holds the
            ' database-assigned key once the full overload returns.
            Insert(b_profitlosssummation, Nothing, String.Empty, ProfitLossSummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' using the given connection.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal connectionStringName As String, ByRef ProfitLossSummationId As Integer)
            Insert(b_profitlosssummation, Nothing, connectionStringName, ProfitLossSummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction, ByRef ProfitLossSummationId As Integer)
            ' An empty connection name makes the full overload fall back to the default name from
            ' ConfigManager. The caller's transaction decides where the insert runs.
            Insert(b_profitlosssummation, transaction, String.Empty, ProfitLossSummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim profitlosssummationId As Integer = 0
            Insert(b_profitlosssummation, transaction, connectionStringName, profitlosssummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction)
            ' The key is discarded here as well. The row is still written on the given transaction
            ' and only becomes permanent if the caller commits it.
            Dim profitlosssummationId As Integer = 0
            Insert(b_profitlosssummation, transaction, String.Empty, profitlosssummationId)
        End Sub

        ''' <summary>
        ''' Inserts a record into the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction, _
                                            ByVal connectionStringName As String, ByRef ProfitLossSummationId As Integer)
            ' Full insert: builds one parameterised INSERT batch, binds all twelve data columns
            ' and returns the generated key through ProfitLossSummationId.
            Dim genericDataAccess As Database
            ' A Nothing or empty name selects the default connection name from ConfigManager; any
            ' other name must match a configured connection string.
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim builder As New StringBuilder
            ' The column order here must match the order of the placeholders appended below.
            ' ProfitLossSummationId is left out because the database assigns it, and the batch
            ' reads it back.
            builder.Append("insert into b_ProfitLossSummation(")
            builder.Append("[SummationDate], [AccountHeadId], [Amount], [Remarks], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn], [fromDate], [toDate]")
            builder.Append(") values( ")
            ' BuildParameterName adds the provider's parameter prefix, for example
            ' "@SummationDate" on SQL Server. The same call is repeated when binding, so the names
            ' in the text and in the parameter collection agree.
            builder.AppendFormat("{0}", genericDataAccess.BuildParameterName("SummationDate"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("AccountHeadId"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("Amount"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("Remarks"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("EnteredBy"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("PassedBy"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("CreatedBy"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("CreatedOn"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("fromDate"))
            builder.AppendFormat(", {0}", genericDataAccess.BuildParameterName("toDate"))
            builder.Append(")")
            ' Running scope_identity in the same batch makes ExecuteScalar return the identity
            ' created by this INSERT, not one created elsewhere on the connection.
            builder.Append(" select scope_identity()")
            sqlCommand = genericDataAccess.GetSqlStringCommand(builder.ToString())
            ' A single variable is reused for every column. Each If/Else below assigns it before
            ' its AddInParameter call, so no value carries over from the previous column.
            Dim objectValue As Object
            ' A date is sent only when it is set and is not DateTime.MinValue. Both Nothing and
            ' MinValue become NULL, so MinValue works as a "no date" sentinel.
            If b_profitlosssummation.SummationDate.HasValue AndAlso b_profitlosssummation.SummationDate.Value <> DateTime.MinValue Then
                objectValue = b_profitlosssummation.SummationDate
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("SummationDate"), DbType.DateTime, objectValue)
            ' For integer and decimal columns only Nothing becomes NULL. Integer.MinValue is
            ' written as an ordinary number here, whereas Update turns that same value into NULL.
            If b_profitlosssummation.AccountHeadId.HasValue Then
                objectValue = b_profitlosssummation.AccountHeadId
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("AccountHeadId"), DbType.Int32, objectValue)
            If b_profitlosssummation.Amount.HasValue Then
                objectValue = b_profitlosssummation.Amount
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("Amount"), DbType.Decimal, objectValue)
            ' Only a Nothing Remarks becomes NULL; an empty string is stored as an empty string.
            If Not b_profitlosssummation.Remarks Is Nothing Then
                objectValue = b_profitlosssummation.Remarks
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("Remarks"), DbType.String, objectValue)
            If b_profitlosssummation.EnteredBy.HasValue Then
                objectValue = b_profitlosssummation.EnteredBy
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("EnteredBy"), DbType.Int32, objectValue)
            If b_profitlosssummation.PassedBy.HasValue Then
                objectValue = b_profitlosssummation.PassedBy
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("PassedBy"), DbType.Int32, objectValue)
            If b_profitlosssummation.CreatedBy.HasValue Then
                objectValue = b_profitlosssummation.CreatedBy
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
            ' CreatedOn, LastModifiedOn, fromDate and toDate follow the same Nothing-or-MinValue
            ' rule as SummationDate.
            If b_profitlosssummation.CreatedOn.HasValue AndAlso b_profitlosssummation.CreatedOn.Value <> DateTime.MinValue Then
                objectValue = b_profitlosssummation.CreatedOn
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
            If b_profitlosssummation.LastModifiedBy.HasValue Then
                objectValue = b_profitlosssummation.LastModifiedBy
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
            If b_profitlosssummation.LastModifiedOn.HasValue AndAlso b_profitlosssummation.LastModifiedOn.Value <> DateTime.MinValue Then
                objectValue = b_profitlosssummation.LastModifiedOn
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
            If b_profitlosssummation.fromDate.HasValue AndAlso b_profitlosssummation.fromDate.Value <> DateTime.MinValue Then
                objectValue = b_profitlosssummation.fromDate
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("fromDate"), DbType.DateTime, objectValue)
            If b_profitlosssummation.toDate.HasValue AndAlso b_profitlosssummation.toDate.Value <> DateTime.MinValue Then
                objectValue = b_profitlosssummation.toDate
            Else
                objectValue = DBNull.Value
            End If
            genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("toDate"), DbType.DateTime, objectValue)
            ' Every column is bound, including NULLs. Unlike Update, Insert always sends the full
            ' row.
            Try
                If transaction Is Nothing Then
                    ' Without a transaction, Enterprise Library opens and uses its own connection.
                    ' CInt narrows the numeric value that scope_identity returns, for example 57D
                    ' becomes 57.
                    ProfitLossSummationId = CInt(genericDataAccess.ExecuteScalar(sqlCommand))
                Else
                    ' With a transaction, the command runs on that transaction's connection, so
                    ' the insert is part of the caller's unit of work.
                    ProfitLossSummationId = CInt(genericDataAccess.ExecuteScalar(sqlCommand, transaction))
                End If
            Catch ex As Exception
                ' Any failure is passed on to the caller; the Finally block still runs first.
                Throw ex
            Finally
                ' The command's connection is closed only when no transaction was given. A
                ' transaction's connection belongs to the caller, who must keep it open until
                ' commit or rollback.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Sub

#End Region

#Region "Update Methods"

        ''' <summary>
        ''' Updates a record in the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation) As Integer
            Dim rowsAffected As Integer
            ' Nothing as criteria makes the full overload match on the object's
            ' ProfitLossSummationId.
            rowsAffected = Update(b_profitlosssummation, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer
            ' This is a key-based update on the caller's transaction with the default connection
            ' name.
            rowsAffected = Update(b_profitlosssummation, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates a record in the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction, _
                                                ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer
            ' This is key-based as well; criteria is Nothing, so the object's key picks the row.
            rowsAffected = Update(b_profitlosssummation, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates records in the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal criteria As String) As Integer
            Dim rowsAffected As Integer
            ' The criteria text replaces the key match and may change many rows. The object's
            ' ProfitLossSummationId is then ignored.
            rowsAffected = Update(b_profitlosssummation, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates records in the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer
            rowsAffected = Update(b_profitlosssummation, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates records in the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer
            ' A criteria-based update that runs on the caller's transaction.
            rowsAffected = Update(b_profitlosssummation, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Updates records in the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Update(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal criteria As String, ByVal transaction As DbTransaction, _
                                        ByVal connectionStringName As String) As Integer
            ' Full update: builds a SET list from only the fields that carry a value, adds a key
            ' or criteria WHERE clause and returns the number of rows changed.
            Dim genericDataAccess As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim builder As New StringBuilder
            ' A field that is Nothing is left out of the SET list, so that column keeps its stored
            ' value. This differs from Insert, which writes NULL for it.
            If b_profitlosssummation.SummationDate.HasValue Then
                ' A comma is added only when the builder already holds a clause, so the list never
                ' starts with a comma. For example, Amount then Remarks gives "Amount = @Amount,
                ' Remarks = @Remarks".
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("SummationDate = {0}", genericDataAccess.BuildParameterName("SummationDate"))
            End If
            If b_profitlosssummation.AccountHeadId.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("AccountHeadId = {0}", genericDataAccess.BuildParameterName("AccountHeadId"))
            End If
            If b_profitlosssummation.Amount.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("Amount = {0}", genericDataAccess.BuildParameterName("Amount"))
            End If
            ' Remarks has no sentinel value. A non-Nothing string, even an empty one, is written,
            ' and a Nothing string leaves the column unchanged, so this method cannot set Remarks
            ' to NULL.
            If Not b_profitlosssummation.Remarks Is Nothing Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("Remarks = {0}", genericDataAccess.BuildParameterName("Remarks"))
            End If
            If b_profitlosssummation.EnteredBy.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("EnteredBy = {0}", genericDataAccess.BuildParameterName("EnteredBy"))
            End If
            If b_profitlosssummation.PassedBy.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("PassedBy = {0}", genericDataAccess.BuildParameterName("PassedBy"))
            End If
            If b_profitlosssummation.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedBy = {0}", genericDataAccess.BuildParameterName("CreatedBy"))
            End If
            ' Only HasValue is tested at this stage; a DateTime.MinValue here still adds a clause
            ' and is turned into NULL when parameters are bound.
            If b_profitlosssummation.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedOn = {0}", genericDataAccess.BuildParameterName("CreatedOn"))
            End If
            If b_profitlosssummation.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedBy = {0}", genericDataAccess.BuildParameterName("LastModifiedBy"))
            End If
            If b_profitlosssummation.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedOn = {0}", genericDataAccess.BuildParameterName("LastModifiedOn"))
            End If
            If b_profitlosssummation.fromDate.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("fromDate = {0}", genericDataAccess.BuildParameterName("fromDate"))
            End If
            If b_profitlosssummation.toDate.HasValue Then
                If Not String.IsNullOrEmpty(builder.ToString) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("toDate = {0}", genericDataAccess.BuildParameterName("toDate"))
            End If

            ' If no field carried a value there is nothing to set, so 0 is returned without
            ' touching the database. The check comes before the WHERE text is appended, so an
            ' empty builder means only an empty SET list.
            If builder.Length = 0 Then
                Return 0
            End If

            ' Empty criteria means a single-row update keyed on ProfitLossSummationId. Non-empty
            ' criteria is pasted in as SQL text after "where", and the object's key is not used.
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat("  where  ProfitLossSummationId = {0}", genericDataAccess.BuildParameterName("ProfitLossSummationId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If
            ' The prefix is inserted last, because the steps above need the builder to hold only
            ' the SET list. A finished example: "update b_ProfitLossSummation set Amount = @Amount
            ' where  ProfitLossSummationId = @ProfitLossSummationId".
            builder.Insert(0, "update b_ProfitLossSummation set ")
            sqlCommand = genericDataAccess.GetSqlStringCommand(builder.ToString())
            ' Parameters are added under the same HasValue or IsNot-Nothing tests as their SET
            ' clauses, so each placeholder in the text gets exactly one matching parameter.
            If b_profitlosssummation.SummationDate.HasValue Then
                ' DateTime.MinValue is the way to clear a date column. For example, a toDate of
                ' MinValue adds "toDate = @toDate" and binds DBNull, so the column becomes NULL.
                If b_profitlosssummation.SummationDate.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("SummationDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("SummationDate"), DbType.DateTime, b_profitlosssummation.SummationDate)
                End If
            End If
            If b_profitlosssummation.AccountHeadId.HasValue Then
                ' Integer.MinValue is the sentinel for clearing an integer column to NULL. Any
                ' other value, negative ones included, is written as it stands.
                If b_profitlosssummation.AccountHeadId.Value = Integer.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("AccountHeadId"), DbType.Int32, b_profitlosssummation.AccountHeadId)
                End If
            End If
            If b_profitlosssummation.Amount.HasValue Then
                ' Decimal.MinValue clears Amount to NULL. So Amount = Nothing leaves the column
                ' alone, while Amount = Decimal.MinValue sets it to NULL.
                If b_profitlosssummation.Amount.Value = Decimal.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("Amount"), DbType.Decimal, b_profitlosssummation.Amount)
                End If
            End If
            If Not b_profitlosssummation.Remarks Is Nothing Then
                genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("Remarks"), DbType.String, b_profitlosssummation.Remarks)
            End If
            If b_profitlosssummation.EnteredBy.HasValue Then
                If b_profitlosssummation.EnteredBy.Value = Integer.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("EnteredBy"), DbType.Int32, b_profitlosssummation.EnteredBy)
                End If
            End If
            If b_profitlosssummation.PassedBy.HasValue Then
                If b_profitlosssummation.PassedBy.Value = Integer.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("PassedBy"), DbType.Int32, b_profitlosssummation.PassedBy)
                End If
            End If
            If b_profitlosssummation.CreatedBy.HasValue Then
                If b_profitlosssummation.CreatedBy.Value = Integer.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedBy"), DbType.Int32, b_profitlosssummation.CreatedBy)
                End If
            End If
            If b_profitlosssummation.CreatedOn.HasValue Then
                If b_profitlosssummation.CreatedOn.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("CreatedOn"), DbType.DateTime, b_profitlosssummation.CreatedOn)
                End If
            End If
            If b_profitlosssummation.LastModifiedBy.HasValue Then
                If b_profitlosssummation.LastModifiedBy.Value = Integer.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedBy"), DbType.Int32, b_profitlosssummation.LastModifiedBy)
                End If
            End If
            If b_profitlosssummation.LastModifiedOn.HasValue Then
                If b_profitlosssummation.LastModifiedOn.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_profitlosssummation.LastModifiedOn)
                End If
            End If
            If b_profitlosssummation.fromDate.HasValue Then
                If b_profitlosssummation.fromDate.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("fromDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("fromDate"), DbType.DateTime, b_profitlosssummation.fromDate)
                End If
            End If
            If b_profitlosssummation.toDate.HasValue Then
                If b_profitlosssummation.toDate.Value = DateTime.MinValue Then
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("toDate"), DbType.DateTime, DBNull.Value)
                Else
                    genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("toDate"), DbType.DateTime, b_profitlosssummation.toDate)
                End If
            End If
            ' The key parameter is bound only for the key-based WHERE. With criteria the text has
            ' no such placeholder, and the object's key is never read.
            If String.IsNullOrEmpty(criteria) Then
                genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("ProfitLossSummationId"), DbType.Int32, b_profitlosssummation.ProfitLossSummationId)
            End If
            Dim rowsAffected As Integer = 0
            Try
                If transaction Is Nothing Then
                    ' ExecuteNonQuery returns the count of rows the UPDATE matched. A key that
                    ' matches no row gives 0, not an error.
                    rowsAffected = genericDataAccess.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = genericDataAccess.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was given, which matches
                ' Insert.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return rowsAffected
        End Function

#End Region

#Region "Delete Methods"

        ''' <summary>
        ''' Deletes a record from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_profitlosssummation As b_ProfitLossSummation) As Integer
            Dim rowsAffected As Integer
            ' Key-based delete. The object is needed only for its ProfitLossSummationId; its other
            ' fields are not read.
            rowsAffected = Delete(b_profitlosssummation, Nothing, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer
            ' This is a key-based delete on the caller's transaction with the default connection
            ' name.
            rowsAffected = Delete(b_profitlosssummation, Nothing, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes a record from the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal transaction As DbTransaction, _
                                                ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer
            rowsAffected = Delete(b_profitlosssummation, Nothing, transaction, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String) As Integer
            Dim rowsAffected As Integer
            ' The object passed on is Nothing, so criteria must be non-empty. Empty criteria would
            ' send the full overload to the key path, which reads the key from this Nothing
            ' object.
            rowsAffected = Delete(Nothing, criteria, Nothing, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Dim rowsAffected As Integer
            ' This has the same rule as the criteria-only overload: the object is Nothing, so the
            ' criteria must hold text.
            rowsAffected = Delete(Nothing, criteria, Nothing, connectionStringName)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Dim rowsAffected As Integer
            ' A criteria-based delete on the caller's transaction; here too the criteria must be
            ' non-empty.
            rowsAffected = Delete(Nothing, criteria, transaction, String.Empty)
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Deletes records from the b_ProfitLossSummation table
        ''' under a transaction.
        ''' </summary>
        Public Overloads Shared Function Delete(ByVal b_profitlosssummation As b_ProfitLossSummation, ByVal criteria As String, ByVal transaction As DbTransaction, _
                                        ByVal connectionStringName As String) As Integer
            ' Full delete: removes either the one row with the object's key or every row matching
            ' the criteria text, and returns the number of rows removed.
            Dim genericDataAccess As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim sqlCommand As DbCommand
            Dim builder As New StringBuilder
            builder.AppendFormat("delete from b_ProfitLossSummation")
            ' Empty criteria never produces an unconditional DELETE; it falls back to the key
            ' match. Non-empty criteria is used verbatim, so "1=1" would remove every row.
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat(" where ProfitLossSummationId =  {0}", genericDataAccess.BuildParameterName("ProfitLossSummationId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If
            sqlCommand = genericDataAccess.GetSqlStringCommand(builder.ToString)
            If String.IsNullOrEmpty(criteria) Then
                ' The key path reads b_profitlosssummation, so the object must not be Nothing when
                ' criteria is empty.
                genericDataAccess.AddInParameter(sqlCommand, genericDataAccess.BuildParameterName("ProfitLossSummationId"), DbType.Int32, b_profitlosssummation.ProfitLossSummationId)
            End If
            Dim rowsAffected As Integer = 0
            Try
                If transaction Is Nothing Then
                    ' A count of 0 means no row matched; it is not treated as a failure.
                    rowsAffected = genericDataAccess.ExecuteNonQuery(sqlCommand)
                Else
                    rowsAffected = genericDataAccess.ExecuteNonQuery(sqlCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' As in Insert and Update, a connection tied to a caller's transaction is left
                ' open.
                If transaction Is Nothing Then
                    If Not sqlCommand.Connection Is Nothing Then
                        If sqlCommand.Connection.State = ConnectionState.Open Then
                            sqlCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
            Return rowsAffected
        End Function

#End Region

#Region "Select Methods"

        ''' <summary>
        ''' Selects records from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of b_ProfitLossSummation)
            ' "select *" returns every column, and BuildList then picks the ones it knows by name.
            ' The criteria, if any, is appended as raw SQL after "where", with no parameters.
            Dim sqlQuery As String = "select * from b_ProfitLossSummation"
            If Not String.IsNullOrEmpty(criteria) Then
                sqlQuery = sqlQuery + " where " + criteria
            End If
            Dim genericDataAccess As Database
            If (String.IsNullOrEmpty(connectionStringName)) Then
                genericDataAccess = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                genericDataAccess = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader runs outside any transaction, on its own connection from the chosen
                ' Database.
                dataReader = genericDataAccess.ExecuteReader(CommandType.Text, sqlQuery)
                ' BuildList reads every row before the Return completes. This order matters,
                ' because the Finally block closes the reader right after, and a lazily read list
                ' would fail.
                Return BuildList(dataReader)
            Catch ex As Exception
                Throw ex
            Finally
                ' The reader is Nothing when ExecuteReader itself failed, hence the check before
                ' Close.
                If Not dataReader Is Nothing Then
                    If Not dataReader.IsClosed Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function
        ''' <summary>
        ''' Selects all records from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Retrieve() As List(Of b_ProfitLossSummation)
            ' Empty criteria means no WHERE clause, so every row of the table is returned.
            Return (Retrieve(String.Empty, String.Empty))
        End Function

        ''' <summary>
        ''' Selects records from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_ProfitLossSummation)
            Return (Retrieve(criteria, String.Empty))
        End Function

        ''' <summary>
        ''' Selects a single record from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal profitlosssummationid As Integer, ByVal connectionStringName As String) As b_ProfitLossSummation
            ' The integer is formatted into the criteria text; for example, id 42 gives "select *
            ' from b_ProfitLossSummation where ProfitLossSummationId = 42".
            Dim b_profitlosssummationList As List(Of b_ProfitLossSummation) = Retrieve(String.Format("ProfitLossSummationId = {0}", profitlosssummationid), connectionStringName)
            ' Returns Nothing when no row matches, and otherwise the first row the reader
            ' returned.
            Return If(b_profitlosssummationList.Count = 0, Nothing, b_profitlosssummationList.Item(0))
        End Function
        ''' <summary>
        ''' Selects a single record from the b_ProfitLossSummation table.
        ''' </summary>
        Public Overloads Shared Function RetrieveByKey(ByVal profitlosssummationid As Integer) As b_ProfitLossSummation
            Return (RetrieveByKey(profitlosssummationid, String.Empty))
        End Function

        ''' <summary>
        ''' Turns each reader row into a new b_ProfitLossSummation. Each column named below must be
        ''' in the result set, because the reader is indexed by name.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of b_ProfitLossSummation)
            Dim profitlosssummationList As New List(Of b_ProfitLossSummation)
            Dim b_profitlosssummation As b_ProfitLossSummation
            While dataReader.Read()
                b_profitlosssummation = New b_ProfitLossSummation()
                ' A DBNull column is skipped, so that property keeps whatever a newly built object
                ' holds for it.
                If Not IsDBNull(dataReader("ProfitLossSummationId")) Then
                    b_profitlosssummation.ProfitLossSummationId = CInt(dataReader("ProfitLossSummationId"))
                End If
                If Not IsDBNull(dataReader("SummationDate")) Then
                    ' CDate, CInt, CDec and CStr convert the boxed column value into the property
                    ' type. A column type that cannot convert raises an exception and stops the
                    ' whole list.
                    b_profitlosssummation.SummationDate = CDate(dataReader("SummationDate"))
                End If
                If Not IsDBNull(dataReader("AccountHeadId")) Then
                    b_profitlosssummation.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If
                If Not IsDBNull(dataReader("Amount")) Then
                    b_profitlosssummation.Amount = CDec(dataReader("Amount"))
                End If
                If Not IsDBNull(dataReader("Remarks")) Then
                    b_profitlosssummation.Remarks = CStr(dataReader("Remarks"))
                End If
                If Not IsDBNull(dataReader("EnteredBy")) Then
                    b_profitlosssummation.EnteredBy = CInt(dataReader("EnteredBy"))
                End If
                If Not IsDBNull(dataReader("PassedBy")) Then
                    b_profitlosssummation.PassedBy = CInt(dataReader("PassedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    b_profitlosssummation.CreatedBy = CInt(dataReader("CreatedBy"))
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    b_profitlosssummation.CreatedOn = CDate(dataReader("CreatedOn"))
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    b_profitlosssummation.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    b_profitlosssummation.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If
                If Not IsDBNull(dataReader("fromDate")) Then
                    b_profitlosssummation.fromDate = CDate(dataReader("fromDate"))
                End If
                If Not IsDBNull(dataReader("toDate")) Then
                    b_profitlosssummation.toDate = CDate(dataReader("toDate"))
                End If
                ' Each row gets its own new object, so list entries never share state.
                profitlosssummationList.Add(b_profitlosssummation)
            End While
            Return profitlosssummationList
        End Function

#End Region

#Region "DataTableToList"
        ''' <summary>
        ''' Builds a list of objects from a DataTable by copying each column whose name equals a
        ''' public property name of b_ProfitLossSummation.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of b_ProfitLossSummation)
            ' An empty table gives Nothing, not an empty list, so callers must check for Nothing
            ' before using the result.
            If dt.Rows.Count = 0 Then
                Return Nothing
            Else
                Dim objProfitLoss As b_ProfitLossSummation
                Dim listProfitLoss As New List(Of b_ProfitLossSummation)
                objProfitLoss = New b_ProfitLossSummation
                ' The property list is read once from the type and reused for every row. The
                ' object created just before is needed only to reach that type.
                Dim properties() As PropertyInfo = objProfitLoss.GetType().GetProperties()
                Dim i As Integer
                Dim dr As DataRow
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    objProfitLoss = New b_ProfitLossSummation
                    For Each pi As PropertyInfo In properties
                        ' Every public property needs a column of the same name in dt. A missing
                        ' column makes the DataRow indexer throw, and no list is returned.
                        If dr(pi.Name) Is DBNull.Value Then
                            pi.SetValue(objProfitLoss, Nothing, Nothing)
                        Else
                            ' The value is assigned without conversion, so the column type must
                            ' fit the property type. An Int32 column fits an Integer or
                            ' Nullable(Of Integer) property, but an Int64 column would throw.
                            pi.SetValue(objProfitLoss, dr(pi.Name), Nothing)
                        End If
                    Next pi
                    listProfitLoss.Add(objProfitLoss)
                Next
                ' These assignments only release the references before returning; the list already
                ' holds every object.
                objProfitLoss = Nothing
                properties = Nothing
                Return listProfitLoss
            End If
        End Function

        ''' <summary>
        ''' Builds a DataTable with one column per public property and one row per list item. It is
        ''' the reverse of ToListOfObjects.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal b_profitlosssummationList As List(Of b_ProfitLossSummation)) As DataTable
            ' An empty list gives Nothing. The list itself must not be Nothing, because Count is
            ' read at once.
            If b_profitlosssummationList.Count = 0 Then
                Return Nothing
            Else
                Dim oProfitLossSummation As b_ProfitLossSummation
                ' The column layout comes from the first item's runtime type, and the same
                ' property list is used to read every item.
                Dim properties() As PropertyInfo = b_profitlosssummationList.Item(0).GetType().GetProperties()
                'Now, populating DataTable from List(Of b_ProfitLossSummation)
                Dim dt As New DataTable() 'Create DataTable with Columns

                Dim i As Integer = 0
                While i < properties.Length

                    Dim property_Renamed As PropertyInfo = properties(i)

                    'Setting column names as Property names

                    'Setting column types as Property types

                    If property_Renamed.PropertyType.IsGenericType Then
                        ' DataColumn cannot take a Nullable type, so the inner type name is taken
                        ' from the type's text. For example, "System.Nullable`1[System.Int32]" is
                        ' cut at "[" and stripped of brackets to "System.Int32", and that type is
                        ' then looked up without throwing and ignoring case.
                        dt.Columns.Add(New DataColumn(property_Renamed.Name, Type.GetType(property_Renamed.PropertyType.ToString().Substring(property_Renamed.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        ' Non-generic properties, such as String or plain Integer, map straight to
                        ' a column of the same type.
                        dt.Columns.Add(New DataColumn(property_Renamed.Name, property_Renamed.PropertyType))
                    End If
                    i += 1
                End While

                'Adding Data into DataTable

                Dim row As DataRow
                ' Items are copied in list order, so row i of the table is item i of the list.
                For i = 0 To b_profitlosssummationList.Count - 1

                    oProfitLossSummation = b_profitlosssummationList(i)
                    row = dt.NewRow()

                    For Each pi As PropertyInfo In properties
                        ' A Nothing property value is stored as DBNull, because a DataRow holds
                        ' DBNull, not Nothing, for a missing value.
                        If pi.GetValue(oProfitLossSummation, Nothing) Is Nothing Then
                            row(pi.Name) = DBNull.Value
                        Else
                            row(pi.Name) = pi.GetValue(oProfitLossSummation, Nothing)
                        End If
                    Next pi
                    dt.Rows.Add(row)
                Next
                row = Nothing
                properties = Nothing
                Return dt
            End If
        End Function
#End Region

    End Class
End Namespace
