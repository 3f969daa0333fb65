Imports System
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Bank.Model

Namespace DataAccessLayer
''' <summary>
''' Maps rows of the x_ExceptionalTransactions table to and from x_ExceptionalTransactions objects
''' using Enterprise Library Database commands with parameterized SQL text. Each operation (Insert,
''' Update, Delete, Retrieve) has thin overloads that fill in defaults and forward to one full
''' overload. That overload opens the database named by the given connection string or, when that is
''' empty, by ConfigManager.ConnectionStringName. Writes run alone or inside a caller's
''' DbTransaction, and the code closes the command's connection afterwards only when no transaction
''' was given. Reads pass through a private reader-to-list builder, and two reflection helpers
''' convert lists to and from DataTables by matching property names to column names.
''' </summary>
Public Class x_ExceptionalTransactionsDalc 

#Region "Insert Method"

    ''' <summary>
    ''' Uses the default connection and no transaction. The generated key goes to a literal 0 passed
    ''' to the ByRef parameter, so Visual Basic hands over a temporary and the new id is thrown
    ''' away; callers that need the id must use an overload that takes ExceptionalTransactionsId.
    ''' </summary>
    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions)
        Insert(x_exceptionaltransactions, Nothing, String.Empty, 0)
    End Sub

    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal connectionStringName As String)
        Insert(x_exceptionaltransactions, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' Returns the identity of the new row through ExceptionalTransactionsId, using the default
    ''' connection and no transaction.
    ''' </summary>
    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByRef ExceptionalTransactionsId as Integer)
        Insert(x_exceptionaltransactions, Nothing, String.Empty, ExceptionalTransactionsId)
    End Sub

    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal connectionStringName As String, ByRef ExceptionalTransactionsId as Integer)
        Insert(x_exceptionaltransactions, Nothing, connectionStringName, ExceptionalTransactionsId)
    End Sub

    ''' <summary>
    ''' Runs the insert inside the caller's transaction and still hands back the new id; committing,
    ''' rolling back and the connection stay with the caller.
    ''' </summary>
    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction, ByRef ExceptionalTransactionsId as Integer)
        Insert(x_exceptionaltransactions, transaction, String.Empty, ExceptionalTransactionsId)
    End Sub

    ''' <summary>
    ''' Like the other overloads without an id argument, this one and the next discard the generated
    ''' key.
    ''' </summary>
    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(x_exceptionaltransactions, transaction, connectionStringName, 0)
    End Sub

    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction)
        Insert(x_exceptionaltransactions, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Builds one batch holding the INSERT followed by a SELECT of scope_identity(), binds every
    ''' column as a parameter, and runs it with ExecuteScalar, so the identity of the row just added
    ''' comes back in the same round trip. All sixteen listed columns are always written. A property
    ''' with no value is sent as an explicit NULL, so a column default defined in the table is not
    ''' applied to it.
    ''' </summary>
    Overloads Public Shared Sub Insert(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ExceptionalTransactionsId as Integer)
        Dim db As Database
        ' An empty string or Nothing falls back to the configured default name; every full
        ' overload in this class repeats this rule.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sqlBuilder As StringBuilder
        Dim parameterValue As Object
        sqlBuilder = New StringBuilder
        ' The column list and the values list below must keep the same order, because SQL pairs
        ' columns and values by position.
        sqlBuilder.Append("insert into x_ExceptionalTransactions(")
        sqlBuilder.Append("[AccountId], [AccountHeadId], [TransactionDate], [TransactionNumber], [TransactionAmount], [Remarks], [TransactionCode], [Mode], [OrgElementId], [TransactionType], [EnteredBy], [PassedBy], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlBuilder.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example AccountId becomes
        ' @AccountId on SQL Server. The same call is used later when adding the parameters, so the
        ' names in the text and in the parameter collection match.
        sqlBuilder.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("AccountHeadId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionDate"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionNumber"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionAmount"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Remarks"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionCode"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Mode"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TransactionType"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("EnteredBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("PassedBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlBuilder.Append(")")
        ' scope_identity() returns the last identity value created in the current scope, so an
        ' insert made by a trigger into another table does not change the id returned here.
        sqlBuilder.Append(" select scope_identity()")

        sqlCommand = sqlBuilder.ToString()

        ' The command holds only the statement text at this point; parameters are attached next,
        ' and a connection is supplied when it is executed.
        dbCommand = db.GetSqlStringCommand(sqlCommand)

            ' Insert has no sentinel values, unlike Update. Integer.MinValue or a default DateTime
            ' is stored exactly as given, and only Nothing or a missing value becomes DBNull.
            If x_exceptionaltransactions.AccountId IsNot Nothing AndAlso x_exceptionaltransactions.AccountId.HasValue Then
                parameterValue = x_exceptionaltransactions.AccountId
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.AccountHeadId IsNot Nothing AndAlso x_exceptionaltransactions.AccountHeadId.HasValue Then
                parameterValue = x_exceptionaltransactions.AccountHeadId
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.TransactionDate IsNot Nothing AndAlso x_exceptionaltransactions.TransactionDate.HasValue Then
                parameterValue = x_exceptionaltransactions.TransactionDate
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, parameterValue)

            If x_exceptionaltransactions.TransactionNumber IsNot Nothing AndAlso x_exceptionaltransactions.TransactionNumber.HasValue Then
                parameterValue = x_exceptionaltransactions.TransactionNumber
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.TransactionAmount IsNot Nothing AndAlso x_exceptionaltransactions.TransactionAmount.HasValue Then
                parameterValue = x_exceptionaltransactions.TransactionAmount
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, parameterValue)

            ' Remarks is a String, so only Nothing maps to NULL; an empty string is stored as an
            ' empty string.
            If x_exceptionaltransactions.Remarks IsNot Nothing Then
                parameterValue = x_exceptionaltransactions.Remarks
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, parameterValue)

            If x_exceptionaltransactions.TransactionCode IsNot Nothing AndAlso x_exceptionaltransactions.TransactionCode.HasValue Then
                parameterValue = x_exceptionaltransactions.TransactionCode
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionCode"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.Mode IsNot Nothing AndAlso x_exceptionaltransactions.Mode.HasValue Then
                parameterValue = x_exceptionaltransactions.Mode
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.OrgElementId IsNot Nothing AndAlso x_exceptionaltransactions.OrgElementId.HasValue Then
                parameterValue = x_exceptionaltransactions.OrgElementId
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.TransactionType IsNot Nothing AndAlso x_exceptionaltransactions.TransactionType.HasValue Then
                parameterValue = x_exceptionaltransactions.TransactionType
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.EnteredBy IsNot Nothing AndAlso x_exceptionaltransactions.EnteredBy.HasValue Then
                parameterValue = x_exceptionaltransactions.EnteredBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.PassedBy IsNot Nothing AndAlso x_exceptionaltransactions.PassedBy.HasValue Then
                parameterValue = x_exceptionaltransactions.PassedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.CreatedBy IsNot Nothing AndAlso x_exceptionaltransactions.CreatedBy.HasValue Then
                parameterValue = x_exceptionaltransactions.CreatedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.CreatedOn IsNot Nothing AndAlso x_exceptionaltransactions.CreatedOn.HasValue Then
                parameterValue = x_exceptionaltransactions.CreatedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, parameterValue)

            If x_exceptionaltransactions.LastModifiedBy IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedBy.HasValue Then
                parameterValue = x_exceptionaltransactions.LastModifiedBy
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, parameterValue)

            If x_exceptionaltransactions.LastModifiedOn IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedOn.HasValue Then
                parameterValue = x_exceptionaltransactions.LastModifiedOn
            Else
                parameterValue = DBNull.Value
            End If

            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, parameterValue)

    Try
        If transaction Is Nothing Then
            ' scope_identity() yields a numeric value, and CInt converts it to Integer; an
            ' identity above Integer.MaxValue would overflow in this conversion.
            ExceptionalTransactionsId = CInt(db.ExecuteScalar(dbCommand))
        Else
            ExceptionalTransactionsId = CInt(db.ExecuteScalar(dbCommand, transaction))
        End If
    Catch ex As Exception
        Throw ex
    Finally
        ' When a transaction is given, its connection belongs to the caller and stays open for
        ' further commands. Without one, the command's connection is closed if it is still open.
        If Not (transaction) Is Nothing Then
           Else
            If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End If
    End Try
    End Sub

#End Region

#Region "Update Method"

    ''' <summary>
    ''' Updates the row whose key is the object's ExceptionalTransactionsId, using the default
    ''' connection and no transaction.
    ''' </summary>
    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions) As Integer
        Return Update(x_exceptionaltransactions, Nothing, Nothing, String.Empty)
    End Function

    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction) As Integer
        Return Update(x_exceptionaltransactions, Nothing, transaction, String.Empty)
    End Function

    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(x_exceptionaltransactions, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The overloads that take criteria apply the same SET list to every row matched by that WHERE
    ''' text instead of matching the key.
    ''' </summary>
    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal criteria As String) As Integer
        Return Update(x_exceptionaltransactions, criteria, Nothing, String.Empty)
    End Function

    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(x_exceptionaltransactions, criteria, Nothing, connectionStringName)
    End Function

    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(x_exceptionaltransactions, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Only properties that hold a value become SET assignments, so a property left unset keeps the
    ''' stored column unchanged, while the sentinel values checked further down write NULL. Returns
    ''' the affected row count from ExecuteNonQuery, or 0 without executing anything when no
    ''' property is set.
    ''' </summary>
    Overloads Public Shared Function Update(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sqlBuilder As StringBuilder

        sqlBuilder = New StringBuilder()
        ' Each block appends a comma only when the builder already holds an assignment. For
        ' example, with only AccountId and Remarks set, the text becomes AccountId = @AccountId,
        ' Remarks = @Remarks.
        If x_exceptionaltransactions.AccountId IsNot Nothing AndAlso x_exceptionaltransactions.AccountId.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If x_exceptionaltransactions.AccountHeadId IsNot Nothing AndAlso x_exceptionaltransactions.AccountHeadId.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
        End If
        If x_exceptionaltransactions.TransactionDate IsNot Nothing AndAlso x_exceptionaltransactions.TransactionDate.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TransactionDate = {0}", db.BuildParameterName("TransactionDate"))
        End If
        If x_exceptionaltransactions.TransactionNumber IsNot Nothing AndAlso x_exceptionaltransactions.TransactionNumber.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TransactionNumber = {0}", db.BuildParameterName("TransactionNumber"))
        End If
        If x_exceptionaltransactions.TransactionAmount IsNot Nothing AndAlso x_exceptionaltransactions.TransactionAmount.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TransactionAmount = {0}", db.BuildParameterName("TransactionAmount"))
        End If
        ' Remarks is included whenever it is not Nothing, so an empty string overwrites the stored
        ' text. It has no sentinel that writes NULL.
        If x_exceptionaltransactions.Remarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Remarks = {0}", db.BuildParameterName("Remarks"))
        End If
        If x_exceptionaltransactions.TransactionCode IsNot Nothing AndAlso x_exceptionaltransactions.TransactionCode.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TransactionCode = {0}", db.BuildParameterName("TransactionCode"))
        End If
        If x_exceptionaltransactions.Mode IsNot Nothing AndAlso x_exceptionaltransactions.Mode.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Mode = {0}", db.BuildParameterName("Mode"))
        End If
        If x_exceptionaltransactions.OrgElementId IsNot Nothing AndAlso x_exceptionaltransactions.OrgElementId.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If x_exceptionaltransactions.TransactionType IsNot Nothing AndAlso x_exceptionaltransactions.TransactionType.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TransactionType = {0}", db.BuildParameterName("TransactionType"))
        End If
        If x_exceptionaltransactions.EnteredBy IsNot Nothing AndAlso x_exceptionaltransactions.EnteredBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
        End If
        If x_exceptionaltransactions.PassedBy IsNot Nothing AndAlso x_exceptionaltransactions.PassedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
        End If
        If x_exceptionaltransactions.CreatedBy IsNot Nothing AndAlso x_exceptionaltransactions.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If x_exceptionaltransactions.CreatedOn IsNot Nothing AndAlso x_exceptionaltransactions.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If x_exceptionaltransactions.LastModifiedBy IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If x_exceptionaltransactions.LastModifiedOn IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' This test must come before the WHERE clause and the UPDATE prefix are added, because
        ' after that the builder is never empty.
        If sqlBuilder.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the key column is matched through a parameter.
        ' ExceptionalTransactionsId never appears in the SET list, so this method cannot change a
        ' row's key.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat("  where  ExceptionalTransactionsId = {0}", db.BuildParameterName("ExceptionalTransactionsId"))
        Else
            ' The criteria text goes into the statement exactly as written, without parameters, so
            ' it must be a complete SQL condition without the WHERE keyword.
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' Adding the prefix last keeps the emptiness test above simple. The finished text reads
        ' update x_ExceptionalTransactions set ... where ....
        sqlBuilder.Insert(0, "update x_ExceptionalTransactions set ")

        sqlCommand = sqlBuilder.ToString()

        dbCommand = db.GetSqlStringCommand(sqlCommand)

        ' Parameters are added under exactly the same conditions as the SET assignments above; if
        ' the two lists drift apart, the command gets a placeholder with no parameter. For integer
        ' columns, Integer.MinValue is the sentinel that writes NULL.
        If x_exceptionaltransactions.AccountId IsNot Nothing AndAlso x_exceptionaltransactions.AccountId.HasValue Then
            If x_exceptionaltransactions.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, x_exceptionaltransactions.AccountId)
            End If
        End If
        If x_exceptionaltransactions.AccountHeadId IsNot Nothing AndAlso x_exceptionaltransactions.AccountHeadId.HasValue Then
            If x_exceptionaltransactions.AccountHeadId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_exceptionaltransactions.AccountHeadId)
            End If
        End If
        ' For DateTime properties, comparing to Nothing tests for the default value,
        ' DateTime.MinValue, and that value is written as NULL.
        If x_exceptionaltransactions.TransactionDate IsNot Nothing AndAlso x_exceptionaltransactions.TransactionDate.HasValue Then
            If x_exceptionaltransactions.TransactionDate.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionDate"), DbType.DateTime, x_exceptionaltransactions.TransactionDate)
            End If
        End If
        If x_exceptionaltransactions.TransactionNumber IsNot Nothing AndAlso x_exceptionaltransactions.TransactionNumber.HasValue Then
            If x_exceptionaltransactions.TransactionNumber.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionNumber"), DbType.Int32, x_exceptionaltransactions.TransactionNumber)
            End If
        End If
        ' Decimal.MinValue is the sentinel that writes NULL to the amount column.
        If x_exceptionaltransactions.TransactionAmount IsNot Nothing AndAlso x_exceptionaltransactions.TransactionAmount.HasValue Then
            If x_exceptionaltransactions.TransactionAmount.Value = Decimal.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionAmount"), DbType.Decimal, x_exceptionaltransactions.TransactionAmount)
            End If
        End If
        ' Any string that is not Nothing is sent as it is, because Remarks has no sentinel.
        If Not x_exceptionaltransactions.Remarks Is Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("Remarks"), DbType.String, x_exceptionaltransactions.Remarks)
        End If
        If x_exceptionaltransactions.TransactionCode IsNot Nothing AndAlso x_exceptionaltransactions.TransactionCode.HasValue Then
            If x_exceptionaltransactions.TransactionCode.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionCode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionCode"), DbType.Int32, x_exceptionaltransactions.TransactionCode)
            End If
        End If
        If x_exceptionaltransactions.Mode IsNot Nothing AndAlso x_exceptionaltransactions.Mode.HasValue Then
            If x_exceptionaltransactions.Mode.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("Mode"), DbType.Int32, x_exceptionaltransactions.Mode)
            End If
        End If
        If x_exceptionaltransactions.OrgElementId IsNot Nothing AndAlso x_exceptionaltransactions.OrgElementId.HasValue Then
            If x_exceptionaltransactions.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, x_exceptionaltransactions.OrgElementId)
            End If
        End If
        If x_exceptionaltransactions.TransactionType IsNot Nothing AndAlso x_exceptionaltransactions.TransactionType.HasValue Then
            If x_exceptionaltransactions.TransactionType.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("TransactionType"), DbType.Int32, x_exceptionaltransactions.TransactionType)
            End If
        End If
        If x_exceptionaltransactions.EnteredBy IsNot Nothing AndAlso x_exceptionaltransactions.EnteredBy.HasValue Then
            If x_exceptionaltransactions.EnteredBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("EnteredBy"), DbType.Int32, x_exceptionaltransactions.EnteredBy)
            End If
        End If
        If x_exceptionaltransactions.PassedBy IsNot Nothing AndAlso x_exceptionaltransactions.PassedBy.HasValue Then
            If x_exceptionaltransactions.PassedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("PassedBy"), DbType.Int32, x_exceptionaltransactions.PassedBy)
            End If
        End If
        If x_exceptionaltransactions.CreatedBy IsNot Nothing AndAlso x_exceptionaltransactions.CreatedBy.HasValue Then
            If x_exceptionaltransactions.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, x_exceptionaltransactions.CreatedBy)
            End If
        End If
        If x_exceptionaltransactions.CreatedOn IsNot Nothing AndAlso x_exceptionaltransactions.CreatedOn.HasValue Then
            If x_exceptionaltransactions.CreatedOn.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_exceptionaltransactions.CreatedOn)
            End If
        End If
        If x_exceptionaltransactions.LastModifiedBy IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedBy.HasValue Then
            If x_exceptionaltransactions.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_exceptionaltransactions.LastModifiedBy)
            End If
        End If
        If x_exceptionaltransactions.LastModifiedOn IsNot Nothing AndAlso x_exceptionaltransactions.LastModifiedOn.HasValue Then
            If x_exceptionaltransactions.LastModifiedOn.Value = Nothing Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_exceptionaltransactions.LastModifiedOn)
            End If
        End If
        ' The key parameter is added only for the key-based WHERE, so this condition must match
        ' the one used when the text was built.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExceptionalTransactionsId"), DbType.Int32, x_exceptionaltransactions.ExceptionalTransactionsId)
        End If

        Try
        If transaction Is Nothing Then
            ' Returns the count of affected rows from ExecuteNonQuery, which is 0 when the key or
            ' criteria matches nothing.
            Return db.ExecuteNonQuery(dbCommand)
        Else
            Return db.ExecuteNonQuery(dbCommand, transaction)
        End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Uses the same connection ownership rule as Insert: close the connection only when no
            ' caller transaction owns it.
            If Not (transaction) Is Nothing Then
            Else
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Delete Method"

    ''' <summary>
    ''' Deletes by the object's ExceptionalTransactionsId; the key is the only property read from
    ''' the object.
    ''' </summary>
    Overloads Public Shared Function Delete(ByVal x_exceptionaltransactions As x_ExceptionalTransactions) As Integer
        Return Delete(x_exceptionaltransactions, Nothing, Nothing, String.Empty)
    End Function

    Overloads Public Shared Function Delete(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction) As Integer
        Return Delete(x_exceptionaltransactions, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Passes Nothing as criteria, so the key form is always used and the object must not be
    ''' Nothing.
    ''' </summary>
    Overloads Public Shared Function Delete(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(x_exceptionaltransactions, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Deletes every row matched by the WHERE text. The object passed on is Nothing, so criteria
    ''' must not be empty; otherwise the key lookup below reads a property of Nothing and throws
    ''' NullReferenceException.
    ''' </summary>
    Overloads Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Overloads Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Overloads Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Runs a single DELETE, filtered either by ExceptionalTransactionsId or by the caller's
    ''' criteria, and returns the affected row count.
    ''' </summary>
    Overloads Public Shared Function Delete(ByVal x_exceptionaltransactions As x_ExceptionalTransactions, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand
        Dim sqlCommand As String
        Dim sqlBuilder As StringBuilder

        sqlBuilder = New StringBuilder()
        sqlBuilder.AppendFormat("delete from x_ExceptionalTransactions")
        ' An empty criteria string selects the key form, which is the only case that needs the
        ' object.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat(" where ExceptionalTransactionsId =  {0}", db.BuildParameterName("ExceptionalTransactionsId"))
        Else
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If

        sqlCommand = sqlBuilder.ToString()
        dbCommand = db.GetSqlStringCommand(sqlCommand)

        ' This condition must match the one above, so the key placeholder always has its
        ' parameter.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ExceptionalTransactionsId"), DbType.Int32, x_exceptionaltransactions.ExceptionalTransactionsId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when the caller's transaction owns it.
            If Not (transaction) Is Nothing Then
            Else
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

#End Region

#Region "Retrieve"

    ''' <summary>
    ''' Builds select * with optional criteria, runs it as text, and turns every row into an object
    ''' before the reader is closed. Empty or Nothing criteria returns the whole table.
    ''' </summary>
    Overloads Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ExceptionalTransactions)
        Dim sqlCommand As String = "select * from x_ExceptionalTransactions"
        ' The criteria is appended as raw SQL after WHERE, so it may also carry clauses such as
        ' ORDER BY.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand &= " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing

        Try
            ' ExecuteReader returns the IDataReader interface, so the result is cast to
            ' DbDataReader, the type that BuildList takes.
            dataReader = DirectCast(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            ' BuildList reads to the end before the Finally block runs, so the list is complete
            ' when the reader is closed.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed on both success and failure, unless it is already closed.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row, from the default connection.
    ''' </summary>
    Overloads Public Shared Function Retrieve() As List(Of x_ExceptionalTransactions)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Overloads Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ExceptionalTransactions)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Formats the integer key into criteria; for example, 42 gives where ExceptionalTransactionsId
    ''' = 42. Returns the first matching object, or Nothing when no row has that key.
    ''' </summary>
    Overloads Public Shared Function RetrieveByKey(ByVal exceptionaltransactionsid as Integer, ByVal connectionStringName As String) As x_ExceptionalTransactions
        Dim lst As List(Of x_ExceptionalTransactions) = Retrieve(String.Format("ExceptionalTransactionsId = {0}", exceptionaltransactionsid), connectionStringName)
        If lst.Count = 0 Then
            Return Nothing
        End If
        Return lst(0)
    End Function

    Overloads Public Shared Function RetrieveByKey(ByVal exceptionaltransactionsid as Integer) As x_ExceptionalTransactions
        Return RetrieveByKey(exceptionaltransactionsid, String.Empty)
    End Function

    ''' <summary>
    ''' Reads each row into a new object by column name, and a DBNull column leaves that property as
    ''' the constructor set it. DirectCast needs the boxed value to be exactly Integer, DateTime,
    ''' Decimal or String, so a column returned as any other type throws InvalidCastException. A
    ''' column missing from the result set fails when it is looked up by name.
    ''' </summary>
    Private Shared Function BuildList(dataReader As DbDataReader) AS List(Of x_ExceptionalTransactions)
        Dim lst As List(Of x_ExceptionalTransactions) = New List(Of x_ExceptionalTransactions)
        Dim x_exceptionaltransactions As x_ExceptionalTransactions

        While dataReader.Read()
            x_exceptionaltransactions = New x_ExceptionalTransactions()
            ' Each column is read twice, once for the null test and once for the value; the
            ' properties are independent, so their order does not matter.
            If Not IsDBNull(dataReader("ExceptionalTransactionsId")) Then  x_exceptionaltransactions.ExceptionalTransactionsId = DirectCast(dataReader("ExceptionalTransactionsId"), Integer)
            If Not IsDBNull(dataReader("AccountId")) Then  x_exceptionaltransactions.AccountId = DirectCast(dataReader("AccountId"), Integer)
            If Not IsDBNull(dataReader("AccountHeadId")) Then  x_exceptionaltransactions.AccountHeadId = DirectCast(dataReader("AccountHeadId"), Integer)
            If Not IsDBNull(dataReader("TransactionDate")) Then  x_exceptionaltransactions.TransactionDate = DirectCast(dataReader("TransactionDate"), DateTime)
            If Not IsDBNull(dataReader("TransactionNumber")) Then  x_exceptionaltransactions.TransactionNumber = DirectCast(dataReader("TransactionNumber"), Integer)
            If Not IsDBNull(dataReader("TransactionAmount")) Then  x_exceptionaltransactions.TransactionAmount = DirectCast(dataReader("TransactionAmount"), Decimal)
            ' Remarks is the only column read as a reference type; the others are assigned into
            ' the object's nullable properties.
            If Not IsDBNull(dataReader("Remarks")) Then  x_exceptionaltransactions.Remarks = DirectCast(dataReader("Remarks"), String)
            If Not IsDBNull(dataReader("TransactionCode")) Then  x_exceptionaltransactions.TransactionCode = DirectCast(dataReader("TransactionCode"), Integer)
            If Not IsDBNull(dataReader("Mode")) Then  x_exceptionaltransactions.Mode = DirectCast(dataReader("Mode"), Integer)
            If Not IsDBNull(dataReader("OrgElementId")) Then  x_exceptionaltransactions.OrgElementId = DirectCast(dataReader("OrgElementId"), Integer)
            If Not IsDBNull(dataReader("TransactionType")) Then  x_exceptionaltransactions.TransactionType = DirectCast(dataReader("TransactionType"), Integer)
            If Not IsDBNull(dataReader("EnteredBy")) Then  x_exceptionaltransactions.EnteredBy = DirectCast(dataReader("EnteredBy"), Integer)
            If Not IsDBNull(dataReader("PassedBy")) Then  x_exceptionaltransactions.PassedBy = DirectCast(dataReader("PassedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedBy")) Then  x_exceptionaltransactions.CreatedBy = DirectCast(dataReader("CreatedBy"), Integer)
            If Not IsDBNull(dataReader("CreatedOn")) Then  x_exceptionaltransactions.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            If Not IsDBNull(dataReader("LastModifiedBy")) Then  x_exceptionaltransactions.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Integer)
            If Not IsDBNull(dataReader("LastModifiedOn")) Then  x_exceptionaltransactions.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            ' Rows are added in the order the reader returns them; the select adds no ORDER BY, so
            ' the database decides that order unless the criteria supplies one.
            lst.Add(x_exceptionaltransactions)
        End While

        Return lst
    End Function

#End Region


#Region "Type Conversion"

    ''' <summary>
    ''' Creates one object per DataRow, setting every public property from the column with the same
    ''' name. Every property needs a matching column, or the row lookup throws, and each non-null
    ''' value must be assignable to its property's type.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ExceptionalTransactions)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim x_exceptionaltransactions As x_ExceptionalTransactions
        Dim x_exceptionaltransactionsList As List(Of x_ExceptionalTransactions) = New List(Of x_ExceptionalTransactions)
        Dim row As DataRow


        Dim props As PropertyInfo()
        ' The property list is read once from a scratch instance and reused for every row.
        x_exceptionaltransactions = New x_ExceptionalTransactions()
        props = x_exceptionaltransactions.[GetType]().GetProperties()

        For i As Integer = 0 To dt.Rows.Count - 1
            row = dt.Rows(i)
            x_exceptionaltransactions = New x_ExceptionalTransactions()
            For Each prop As PropertyInfo In props
                ' DBNull becomes Nothing, which leaves a nullable property with no value and a
                ' string property as Nothing.
                If row(prop.Name) Is DBNull.Value Then
                    prop.SetValue(x_exceptionaltransactions, Nothing, Nothing)
                Else
                    prop.SetValue(x_exceptionaltransactions, row(prop.Name), Nothing)
                End If
            Next
            x_exceptionaltransactionsList.Add(x_exceptionaltransactions)
        Next
        x_exceptionaltransactions = Nothing
        props = Nothing
        Return x_exceptionaltransactionsList

    End Function

    ''' <summary>
    ''' Builds a DataTable with one column for each public property of the first item's runtime
    ''' type, then adds one row per item. An empty list returns Nothing rather than an empty table.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_exceptionaltransactionsList As List(Of x_ExceptionalTransactions)) As DataTable
        If x_exceptionaltransactionsList.Count = 0 Then
            Return Nothing
        End If
        Dim props As PropertyInfo() = x_exceptionaltransactionsList(0).[GetType]().GetProperties()

        Dim table As DataTable = New DataTable()
        Dim dr As DataRow

        Dim i As Integer = 0
        While i < props.Length
            Dim [property] As PropertyInfo = props(i)
            ' A generic property type such as Nullable(Of Integer) is not used as the column type
            ' directly; the underlying type is taken from the type's name.
            ' System.Nullable`1[System.Int32] is cut at the first bracket to [System.Int32], the
            ' brackets are removed to give System.Int32, and Type.GetType resolves that name
            ' ignoring case, with throwOnError off.
            If [property].PropertyType.IsGenericType Then
                table.Columns.Add(New DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types, such as String, become the column type unchanged.
                table.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            i += 1
        End While

        i = 0
        While i < x_exceptionaltransactionsList.Count
            Dim x_exceptionaltransactions As x_ExceptionalTransactions = x_exceptionaltransactionsList(i)
            dr = table.NewRow()
            For Each [property] As PropertyInfo In props
                ' A property that is Nothing, including a nullable property with no value, is
                ' stored as DBNull.
                If [property].GetValue(x_exceptionaltransactions, Nothing) Is Nothing Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(x_exceptionaltransactions, Nothing)
                End If
            Next
            ' Rows follow the list order, so row i of the table matches item i of the list.
            table.Rows.Add(dr)
            i += 1
        End While
        dr = Nothing
        props = Nothing
        Return table
    End Function

#End Region

End Class
End Namespace
