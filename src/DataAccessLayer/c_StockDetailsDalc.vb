#Region " Imports "

Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model

#End Region

Namespace DataAccessLayer
''' <summary>
''' Maps c_StockDetails objects to rows of the c_StockDetails table, with insert, update, delete and
''' read operations built as parameterised SQL text through the Enterprise Library Database API.
''' Each operation has a family of overloads that all funnel into one full method taking an optional
''' DbTransaction and an optional connection string name; an empty name falls back to
''' ConfigManager.ConnectionStringName. When a transaction is given, the command runs on it and its
''' connection is left to the caller; otherwise any still-open command connection is closed in a
''' Finally block. Reads go through BuildList, which copies each column into the object only when it
''' is not DBNull. Two reflection helpers convert between lists of c_StockDetails and DataTables by
''' matching property names to column names.
''' </summary>
Public Class c_StockDetailsDalc

#Region " Insert "

	''' <summary>
	''' Every Insert overload forwards to the four-argument version, passing Nothing for "no
	''' transaction" and String.Empty for "use the default connection". Overloads without a ByRef id
	''' parameter receive the generated key into a local variable, so the caller never sees it.
	''' </summary>
	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails)
		Dim outStockDetailsId As Integer = 0
		Insert(c_stockdetails, Nothing, String.Empty, outStockDetailsId)
	End Sub

	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal connectionStringName As String)
		Dim outStockDetailsId As Integer = 0
		Insert(c_stockdetails, Nothing, connectionStringName, outStockDetailsId)
	End Sub

	''' <summary>
	''' The new row's identity value comes back through the ByRef StockDetailsId argument once the
	''' insert has run.
	''' </summary>
	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByRef StockDetailsId As Integer)
		Insert(c_stockdetails, Nothing, String.Empty, StockDetailsId)
	End Sub

	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal connectionStringName As String, ByRef StockDetailsId As Integer)
		Insert(c_stockdetails, Nothing, connectionStringName, StockDetailsId)
	End Sub

    ''' <summary>
    ''' Runs the insert on the caller's transaction, so the caller must commit or roll it back and
    ''' close its connection; the default connection string name is passed on but the transaction's
    ''' connection carries the command.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction, ByRef StockDetailsId As Integer)
        Insert(c_stockdetails, transaction, String.Empty, StockDetailsId)
    End Sub

	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
		Dim outStockDetailsId As Integer = 0
		Insert(c_stockdetails, transaction, connectionStringName, outStockDetailsId)
	End Sub

	Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction)
		Dim outStockDetailsId As Integer = 0
		Insert(c_stockdetails, transaction, String.Empty, outStockDetailsId)
	End Sub

    ''' <summary>
    ''' Builds one INSERT covering all sixteen data columns, binds each value or DBNull, and runs it
    ''' together with "select scope_identity()" as a single batch, so the scalar result is the
    ''' identity generated by this insert. StockDetailsId itself is not in the column list, so the
    ''' database assigns it. c_stockdetails must not be Nothing, because every property is read to
    ''' bind parameters.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef StockDetailsId As Integer)

        Dim db As Database
        ' String.IsNullOrEmpty treats both Nothing and "" as a request for the configured default
        ' connection string name. Any other value is handed to DatabaseFactory unchanged and must
        ' name a configured connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As New StringBuilder

        ' The column list and the placeholder list below must stay in the same order and have the
        ' same count, because VALUES is matched to columns by position. Adding a column means
        ' adding it in both places and binding a parameter for it further down.
        sql.Append("insert into c_StockDetails(")
        sql.Append("[AccountId], [StockStatementDate], [StockValue], [StockMarginPercentage], [StockDrawingPower], ")
        sql.Append("[BookValue], [BookMarginPercentage], [BookDrawingPower], [OtherValue], [OtherMarginPercentage], ")
        sql.Append("[OtherDrawingPower], [StockExpiryDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sql.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example "@AccountId" on SQL
        ' Server. The same call is used again when binding, so the placeholder text and the
        ' parameter name always agree.
        sql.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StockStatementDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StockValue"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StockMarginPercentage"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StockDrawingPower"))
        sql.AppendFormat(", {0}", db.BuildParameterName("BookValue"))
        sql.AppendFormat(", {0}", db.BuildParameterName("BookMarginPercentage"))
        sql.AppendFormat(", {0}", db.BuildParameterName("BookDrawingPower"))
        sql.AppendFormat(", {0}", db.BuildParameterName("OtherValue"))
        sql.AppendFormat(", {0}", db.BuildParameterName("OtherMarginPercentage"))
        sql.AppendFormat(", {0}", db.BuildParameterName("OtherDrawingPower"))
        sql.AppendFormat(", {0}", db.BuildParameterName("StockExpiryDate"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sql.Append(")")
        ' The SELECT is appended to the same command text, so ExecuteScalar returns its single
        ' value, the identity generated in this scope, rather than a row count.
        sql.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sql.ToString())

		' An empty Nullable becomes DBNull.Value, so the column is inserted as NULL. For the
		' integer and decimal fields, HasValue is the only check, so Integer.MinValue or
		' Decimal.MinValue is written as an actual number, unlike in Update.
		Dim objAccountId As Object
		If c_stockdetails.AccountId.HasValue Then
			objAccountId = c_stockdetails.AccountId
		Else
			objAccountId = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, objAccountId)

		Dim objStockStatementDate As Object
		' Dates are also stored as NULL when they equal DateTime.MinValue. For example, a
		' StockStatementDate set to #1/1/0001# inserts NULL, exactly as if it had been left empty.
		If c_stockdetails.StockStatementDate.HasValue AndAlso c_stockdetails.StockStatementDate.Value <> DateTime.MinValue Then
			objStockStatementDate = c_stockdetails.StockStatementDate
		Else
			objStockStatementDate = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("StockStatementDate"), DbType.DateTime, objStockStatementDate)

		Dim objStockValue As Object
		If c_stockdetails.StockValue.HasValue Then
			objStockValue = c_stockdetails.StockValue
		Else
			objStockValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("StockValue"), DbType.Decimal, objStockValue)

		Dim objStockMarginPercentage As Object
		If c_stockdetails.StockMarginPercentage.HasValue Then
			objStockMarginPercentage = c_stockdetails.StockMarginPercentage
		Else
			objStockMarginPercentage = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("StockMarginPercentage"), DbType.Decimal, objStockMarginPercentage)

		Dim objStockDrawingPower As Object
		If c_stockdetails.StockDrawingPower.HasValue Then
			objStockDrawingPower = c_stockdetails.StockDrawingPower
		Else
			objStockDrawingPower = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("StockDrawingPower"), DbType.Decimal, objStockDrawingPower)

		Dim objBookValue As Object
		If c_stockdetails.BookValue.HasValue Then
			objBookValue = c_stockdetails.BookValue
		Else
			objBookValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, objBookValue)

		Dim objBookMarginPercentage As Object
		If c_stockdetails.BookMarginPercentage.HasValue Then
			objBookMarginPercentage = c_stockdetails.BookMarginPercentage
		Else
			objBookMarginPercentage = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("BookMarginPercentage"), DbType.Decimal, objBookMarginPercentage)

		Dim objBookDrawingPower As Object
		If c_stockdetails.BookDrawingPower.HasValue Then
			objBookDrawingPower = c_stockdetails.BookDrawingPower
		Else
			objBookDrawingPower = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("BookDrawingPower"), DbType.Decimal, objBookDrawingPower)

		Dim objOtherValue As Object
		If c_stockdetails.OtherValue.HasValue Then
			objOtherValue = c_stockdetails.OtherValue
		Else
			objOtherValue = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("OtherValue"), DbType.Decimal, objOtherValue)

		Dim objOtherMarginPercentage As Object
		If c_stockdetails.OtherMarginPercentage.HasValue Then
			objOtherMarginPercentage = c_stockdetails.OtherMarginPercentage
		Else
			objOtherMarginPercentage = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("OtherMarginPercentage"), DbType.Decimal, objOtherMarginPercentage)

		Dim objOtherDrawingPower As Object
		If c_stockdetails.OtherDrawingPower.HasValue Then
			objOtherDrawingPower = c_stockdetails.OtherDrawingPower
		Else
			objOtherDrawingPower = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("OtherDrawingPower"), DbType.Decimal, objOtherDrawingPower)

		Dim objStockExpiryDate As Object
		If c_stockdetails.StockExpiryDate.HasValue AndAlso c_stockdetails.StockExpiryDate.Value <> DateTime.MinValue Then
			objStockExpiryDate = c_stockdetails.StockExpiryDate
		Else
			objStockExpiryDate = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("StockExpiryDate"), DbType.DateTime, objStockExpiryDate)

		Dim objCreatedBy As Object
		If c_stockdetails.CreatedBy.HasValue Then
			objCreatedBy = c_stockdetails.CreatedBy
		Else
			objCreatedBy = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objCreatedBy)

		Dim objCreatedOn As Object
		If c_stockdetails.CreatedOn.HasValue AndAlso c_stockdetails.CreatedOn.Value <> DateTime.MinValue Then
			objCreatedOn = c_stockdetails.CreatedOn
		Else
			objCreatedOn = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objCreatedOn)

		Dim objLastModifiedBy As Object
		If c_stockdetails.LastModifiedBy.HasValue Then
			objLastModifiedBy = c_stockdetails.LastModifiedBy
		Else
			objLastModifiedBy = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objLastModifiedBy)

		Dim objLastModifiedOn As Object
		If c_stockdetails.LastModifiedOn.HasValue AndAlso c_stockdetails.LastModifiedOn.Value <> DateTime.MinValue Then
			objLastModifiedOn = c_stockdetails.LastModifiedOn
		Else
			objLastModifiedOn = DBNull.Value
		End If
		db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objLastModifiedOn)


        ' With no transaction, Enterprise Library opens and manages its own connection. With a
        ' transaction, the command joins that transaction's connection.
        Try
            If transaction Is Nothing Then
                ' The scalar value returned by scope_identity() is converted implicitly to Integer
                ' when it is assigned to the ByRef argument.
                StockDetailsId = db.ExecuteScalar(cmd)
            Else
                StockDetailsId = db.ExecuteScalar(cmd, transaction)
            End If
        Catch ex As Exception
            'Can log or email the exception details here
            'Or can remove the try/catch block if no logging and email required here
            Throw ex
        Finally
            ' The connection is closed only when this method did not receive a transaction. A
            ' transaction's connection belongs to the caller and may still be needed for further
            ' commands before commit.
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' Every Update overload forwards to the four-argument version. A Nothing criteria means "match
    ''' by the object's StockDetailsId", a Nothing transaction means "run standalone", and
    ''' String.Empty means "use the default connection".
    ''' </summary>
    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails) As Integer
        Return Update(c_stockdetails, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction) As Integer
        Return Update(c_stockdetails, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(c_stockdetails, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' Criteria is SQL text placed verbatim after WHERE, so it can update many rows at once. Every
    ''' matching row receives the same set of column values taken from c_stockdetails.
    ''' </summary>
    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal criteria As String) As Integer
        Return Update(c_stockdetails, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(c_stockdetails, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(c_stockdetails, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a partial UPDATE that sets only the properties that have a value, so an empty
    ''' Nullable leaves that column untouched. A sentinel MinValue writes NULL instead. The command
    ''' runs with ExecuteNonQuery and the method returns the number of affected rows.
    ''' </summary>
    Public Shared Function Update(ByVal c_stockdetails As c_StockDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As New StringBuilder

        ' Each block adds "Column = placeholder" only when the property has a value. The fixed
        ' order of these blocks determines the order of the SET list.
        If c_stockdetails.AccountId.HasValue Then
            ' A comma is placed before every assignment except the first, judged by whether the
            ' builder is still empty. For example, if only StockValue and CreatedOn are set, the
            ' result is "StockValue = @StockValue, CreatedOn = @CreatedOn".
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
        End If
        If c_stockdetails.StockStatementDate.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StockStatementDate = {0}", db.BuildParameterName("StockStatementDate"))
        End If
        If c_stockdetails.StockValue.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StockValue = {0}", db.BuildParameterName("StockValue"))
        End If
        If c_stockdetails.StockMarginPercentage.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StockMarginPercentage = {0}", db.BuildParameterName("StockMarginPercentage"))
        End If
        If c_stockdetails.StockDrawingPower.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StockDrawingPower = {0}", db.BuildParameterName("StockDrawingPower"))
        End If
        If c_stockdetails.BookValue.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("BookValue = {0}", db.BuildParameterName("BookValue"))
        End If
        If c_stockdetails.BookMarginPercentage.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("BookMarginPercentage = {0}", db.BuildParameterName("BookMarginPercentage"))
        End If
        If c_stockdetails.BookDrawingPower.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("BookDrawingPower = {0}", db.BuildParameterName("BookDrawingPower"))
        End If
        If c_stockdetails.OtherValue.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OtherValue = {0}", db.BuildParameterName("OtherValue"))
        End If
        If c_stockdetails.OtherMarginPercentage.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OtherMarginPercentage = {0}", db.BuildParameterName("OtherMarginPercentage"))
        End If
        If c_stockdetails.OtherDrawingPower.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("OtherDrawingPower = {0}", db.BuildParameterName("OtherDrawingPower"))
        End If
        If c_stockdetails.StockExpiryDate.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("StockExpiryDate = {0}", db.BuildParameterName("StockExpiryDate"))
        End If
        If c_stockdetails.CreatedBy.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If c_stockdetails.CreatedOn.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If c_stockdetails.LastModifiedBy.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If c_stockdetails.LastModifiedOn.HasValue Then
            If Not String.IsNullOrEmpty(sql.ToString()) Then
                sql.Append(", ")
            End If
            sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' When no property has a value there is nothing to set, so the method returns 0 without
        ' opening a connection. Any criteria passed in is ignored in that case, and the result
        ' cannot be told apart from a WHERE clause that matched no rows.
        If sql.Length = 0 Then
            Return 0
        End If

        ' With no criteria, the row is chosen by a bound StockDetailsId parameter. The parameter
        ' for it is only added further down under the same condition, so both checks must stay
        ' identical.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat("  where  StockDetailsId = {0}", db.BuildParameterName("StockDetailsId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        ' The "update ... set " prefix is inserted at position 0 only after the SET list is
        ' complete. The comma test and the emptiness check above depend on the builder holding
        ' nothing but assignments until this point.
        sql.Insert(0, "update c_StockDetails set ")

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' Parameters are bound under the same HasValue tests used to build the SET list, so each
        ' placeholder gets exactly one parameter. If one condition changes without the other, the
        ' command fails for a missing or unused parameter.
        If c_stockdetails.AccountId.HasValue Then
            ' In Update, Integer.MinValue acts as a sentinel that explicitly writes NULL, while an
            ' empty Nullable leaves the column unchanged. For example, AccountId =
            ' Integer.MinValue produces "AccountId = @AccountId" bound to DBNull.
            If c_stockdetails.AccountId.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, c_stockdetails.AccountId)
            End If
        End If
        If c_stockdetails.StockStatementDate.HasValue Then
            If c_stockdetails.StockStatementDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StockStatementDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StockStatementDate"), DbType.DateTime, c_stockdetails.StockStatementDate)
            End If
        End If
        If c_stockdetails.StockValue.HasValue Then
            ' Decimal fields use Decimal.MinValue as their NULL sentinel, and date fields below
            ' use DateTime.MinValue in the same way.
            If c_stockdetails.StockValue.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StockValue"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StockValue"), DbType.Decimal, c_stockdetails.StockValue)
            End If
        End If
        If c_stockdetails.StockMarginPercentage.HasValue Then
            If c_stockdetails.StockMarginPercentage.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StockMarginPercentage"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StockMarginPercentage"), DbType.Decimal, c_stockdetails.StockMarginPercentage)
            End If
        End If
        If c_stockdetails.StockDrawingPower.HasValue Then
            If c_stockdetails.StockDrawingPower.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StockDrawingPower"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StockDrawingPower"), DbType.Decimal, c_stockdetails.StockDrawingPower)
            End If
        End If
        If c_stockdetails.BookValue.HasValue Then
            If c_stockdetails.BookValue.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BookValue"), DbType.Decimal, c_stockdetails.BookValue)
            End If
        End If
        If c_stockdetails.BookMarginPercentage.HasValue Then
            If c_stockdetails.BookMarginPercentage.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BookMarginPercentage"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BookMarginPercentage"), DbType.Decimal, c_stockdetails.BookMarginPercentage)
            End If
        End If
        If c_stockdetails.BookDrawingPower.HasValue Then
            If c_stockdetails.BookDrawingPower.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BookDrawingPower"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BookDrawingPower"), DbType.Decimal, c_stockdetails.BookDrawingPower)
            End If
        End If
        If c_stockdetails.OtherValue.HasValue Then
            If c_stockdetails.OtherValue.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OtherValue"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OtherValue"), DbType.Decimal, c_stockdetails.OtherValue)
            End If
        End If
        If c_stockdetails.OtherMarginPercentage.HasValue Then
            If c_stockdetails.OtherMarginPercentage.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OtherMarginPercentage"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OtherMarginPercentage"), DbType.Decimal, c_stockdetails.OtherMarginPercentage)
            End If
        End If
        If c_stockdetails.OtherDrawingPower.HasValue Then
            If c_stockdetails.OtherDrawingPower.Value = Decimal.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OtherDrawingPower"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OtherDrawingPower"), DbType.Decimal, c_stockdetails.OtherDrawingPower)
            End If
        End If
        If c_stockdetails.StockExpiryDate.HasValue Then
            If c_stockdetails.StockExpiryDate.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StockExpiryDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StockExpiryDate"), DbType.DateTime, c_stockdetails.StockExpiryDate)
            End If
        End If
        If c_stockdetails.CreatedBy.HasValue Then
            If c_stockdetails.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, c_stockdetails.CreatedBy)
            End If
        End If
        If c_stockdetails.CreatedOn.HasValue Then
            If c_stockdetails.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_stockdetails.CreatedOn)
            End If
        End If
        If c_stockdetails.LastModifiedBy.HasValue Then
            If c_stockdetails.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_stockdetails.LastModifiedBy)
            End If
        End If
        If c_stockdetails.LastModifiedOn.HasValue Then
            If c_stockdetails.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_stockdetails.LastModifiedOn)
            End If
        End If

        ' c_stockdetails.StockDetailsId is read only when no criteria is given. That is the case
        ' where the WHERE clause contains the StockDetailsId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("StockDetailsId"), DbType.Int32, c_stockdetails.StockDetailsId)
        End If

        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the number of rows the WHERE clause matched and updated.
                ' It is 0 when no row has that StockDetailsId, and it can be more than one with
                ' custom criteria.
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            'Can log or email the exception details here
            'Or can remove the try/catch block if no logging and email required here
            Throw ex
        Finally
            ' This follows the same rule as Insert: a transaction's connection is never closed
            ' here.
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

        Return affectedRows

    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' The object-based overloads delete by c_stockdetails.StockDetailsId. They pass Nothing as the
    ''' criteria, so the object must not be Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal c_stockdetails As c_StockDetails) As Integer
        Return Delete(c_stockdetails, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction) As Integer
        Return Delete(c_stockdetails, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_stockdetails As c_StockDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(c_stockdetails, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' The criteria-only overloads pass Nothing as the object. This works because the object is
    ''' read only when the criteria is empty. An empty or Nothing criteria here would therefore make
    ''' the full method read a property of Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Issues a single DELETE, either for one key taken from c_stockdetails or for every row
    ''' matching the raw criteria text, and returns the number of rows removed.
    ''' </summary>
    Public Shared Function Delete(ByVal c_stockdetails As c_StockDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand
        Dim sql As New StringBuilder

        sql.AppendFormat("delete from c_StockDetails")

        ' Non-empty criteria is appended verbatim after WHERE. A criteria such as "AccountId = 7"
        ' therefore removes every stock detail row for that account in one statement.
        If String.IsNullOrEmpty(criteria) Then
            sql.AppendFormat(" where StockDetailsId =  {0}", db.BuildParameterName("StockDetailsId"))
        Else
            sql.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sql.ToString())

        ' The key parameter is bound only in the key-based case, matching the placeholder added
        ' above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("StockDetailsId"), DbType.Int32, c_stockdetails.StockDetailsId)
        End If

        Dim affectedRows As Integer

        Try
            If transaction Is Nothing Then
                affectedRows = db.ExecuteNonQuery(cmd)
            Else
                affectedRows = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            'Can log or email the exception details here
            'Or can remove the try/catch block if no logging and email required here
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

        Return affectedRows

    End Function

#End Region

#Region " Retrieve "

    ''' <summary>
    ''' Runs "select * from c_StockDetails" with an optional WHERE made of the criteria text, and
    ''' materialises every returned row through BuildList. Empty criteria returns all rows, and the
    ''' list is empty, not Nothing, when no rows match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_StockDetails)

        Dim sql As String = "select * from c_StockDetails"

        ' Criteria is SQL text joined in verbatim, not a bound parameter, so the caller controls
        ' its quoting and format.
        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql & " where " & criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            dataReader = db.ExecuteReader(CommandType.Text, sql)
            ' BuildList reads the whole result set before the Return completes. Only after that
            ' does the Finally block close the reader, so the list is fully built by the time the
            ' reader closes.
            Return BuildList(dataReader)
        Catch ex As Exception
            'Can log or email the exception details here
            'Or can remove the try/catch block if no logging and email required here
            Throw ex
        Finally
            ' The reader is closed explicitly whether the read succeeds or throws. It stays
            ' Nothing if ExecuteReader itself failed, which is why it is checked first.
            If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' These are shorthand overloads: no criteria means every row, and String.Empty selects the
    ''' default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of c_StockDetails)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_StockDetails)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Looks up one row by formatting the key into criteria text. For example, 42 becomes
    ''' "StockDetailsId = 42", which is passed to Retrieve.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal stockdetailsid As Integer, ByVal connectionStringName As String) As c_StockDetails
        Dim objectList As List(Of c_StockDetails) = Retrieve(String.Format("StockDetailsId = {0}", stockdetailsid), connectionStringName)
        ' Returns Nothing when the key is not found. If several rows matched, only the first one
        ' the reader returned would be used.
        If objectList.Count = 0 Then
            Return Nothing
        End If
        Return objectList(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal stockdetailsid As Integer) As c_StockDetails
        Return RetrieveByKey(stockdetailsid, String.Empty)
    End Function

#End Region

#Region "BuildList Function"

    ''' <summary>
    ''' Reads the reader forward to its end and creates one new c_StockDetails per row. Columns are
    ''' looked up by name, so each of the seventeen names used here must be present in the result
    ''' set.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of c_StockDetails)

        Dim list As New List(Of c_StockDetails)
        Dim c_stockdetails As c_StockDetails

        While dataReader.Read
			c_stockdetails = New c_StockDetails

			' A DBNull column is skipped, leaving the property at the default given by
			' c_StockDetails. Non-null values are assigned from Object with an implicit conversion
			' to the property's type.
			If Not IsDBNull(dataReader("StockDetailsId")) Then
				c_stockdetails.StockDetailsId = dataReader("StockDetailsId")
			End If
			If Not IsDBNull(dataReader("AccountId")) Then
				c_stockdetails.AccountId = dataReader("AccountId")
			End If
			If Not IsDBNull(dataReader("StockStatementDate")) Then
				c_stockdetails.StockStatementDate = dataReader("StockStatementDate")
			End If
			If Not IsDBNull(dataReader("StockValue")) Then
				c_stockdetails.StockValue = dataReader("StockValue")
			End If
			If Not IsDBNull(dataReader("StockMarginPercentage")) Then
				c_stockdetails.StockMarginPercentage = dataReader("StockMarginPercentage")
			End If
			If Not IsDBNull(dataReader("StockDrawingPower")) Then
				c_stockdetails.StockDrawingPower = dataReader("StockDrawingPower")
			End If
			If Not IsDBNull(dataReader("BookValue")) Then
				c_stockdetails.BookValue = dataReader("BookValue")
			End If
			If Not IsDBNull(dataReader("BookMarginPercentage")) Then
				c_stockdetails.BookMarginPercentage = dataReader("BookMarginPercentage")
			End If
			If Not IsDBNull(dataReader("BookDrawingPower")) Then
				c_stockdetails.BookDrawingPower = dataReader("BookDrawingPower")
			End If
			If Not IsDBNull(dataReader("OtherValue")) Then
				c_stockdetails.OtherValue = dataReader("OtherValue")
			End If
			If Not IsDBNull(dataReader("OtherMarginPercentage")) Then
				c_stockdetails.OtherMarginPercentage = dataReader("OtherMarginPercentage")
			End If
			If Not IsDBNull(dataReader("OtherDrawingPower")) Then
				c_stockdetails.OtherDrawingPower = dataReader("OtherDrawingPower")
			End If
			If Not IsDBNull(dataReader("StockExpiryDate")) Then
				c_stockdetails.StockExpiryDate = dataReader("StockExpiryDate")
			End If
			If Not IsDBNull(dataReader("CreatedBy")) Then
				c_stockdetails.CreatedBy = dataReader("CreatedBy")
			End If
			If Not IsDBNull(dataReader("CreatedOn")) Then
				c_stockdetails.CreatedOn = dataReader("CreatedOn")
			End If
			If Not IsDBNull(dataReader("LastModifiedBy")) Then
				c_stockdetails.LastModifiedBy = dataReader("LastModifiedBy")
			End If
			If Not IsDBNull(dataReader("LastModifiedOn")) Then
				c_stockdetails.LastModifiedOn = dataReader("LastModifiedOn")
			End If
            list.Add(c_stockdetails)
        End While

        Return list

    End Function

#End Region

#Region "To List Of Object From Datatable"

    ''' <summary>
    ''' Uses reflection to create one c_StockDetails per DataRow, copying each public property from
    ''' the column with the same name. Every property name must exist as a column in dt, because
    ''' each row is indexed by every property name.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_StockDetails)
        ' An empty table returns Nothing rather than an empty list, so callers must check for
        ' Nothing before using the result.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim c_stockdetailsList As New List(Of c_StockDetails)
        Dim c_stockdetails As New c_StockDetails
        Dim Properties As PropertyInfo()
        ' The property array is fetched once and reused for every row. The instance created just
        ' above serves only to obtain the type.
        Properties = c_stockdetails.GetType.GetProperties()
        For Each dr As DataRow In dt.Rows
            c_stockdetails = New c_StockDetails
            For Each pr As PropertyInfo In Properties
                ' DBNull cells set the property to Nothing, which leaves a Nullable property
                ' empty. Any other value is passed to SetValue as stored in the cell, so the
                ' cell's type must suit the property.
                If dr(pr.Name) Is DBNull.Value Then
                    pr.SetValue(c_stockdetails, Nothing, Nothing)
                Else
                    pr.SetValue(c_stockdetails, dr(pr.Name), Nothing)
                End If
            Next
            c_stockdetailsList.Add(c_stockdetails)
        Next
        c_stockdetails = Nothing
        Properties = Nothing
        Return c_stockdetailsList
    End Function

#End Region


#Region "To DataTable Of Object From Object LIST"
    ''' <summary>
    ''' Builds a DataTable with one column per public property of the list's first item, then adds
    ''' one row per object. Each null property value is stored as DBNull.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal c_stockdetailsList As List(Of c_StockDetails)) As DataTable
        ' An empty list returns Nothing, because the column schema is taken from the first
        ' element.
        If c_stockdetailsList.Count = 0 Then Return Nothing
        Dim Properties As PropertyInfo() = c_stockdetailsList.Item(0).GetType.GetProperties()
        Dim dt As New DataTable
        For Each Pr As PropertyInfo In Properties
            ' DataColumn cannot hold a Nullable type, so the inner type name is cut out of the
            ' type's string form. For example, "System.Nullable`1[System.Decimal]" is cut from "["
            ' to give "[System.Decimal]", the brackets are removed to leave "System.Decimal", and
            ' Type.GetType is called without throwing and ignoring case.
            If Pr.PropertyType.IsGenericType Then
                dt.Columns.Add(New DataColumn(Pr.Name, System.Type.GetType(Pr.PropertyType.ToString.Substring(Pr.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(Pr.Name, Pr.PropertyType))
            End If
        Next
        Dim dr As DataRow
        For iCounter As Integer = 0 To c_stockdetailsList.Count - 1
            Dim c_stockdetails As c_StockDetails = c_stockdetailsList.Item(iCounter)
            dr = dt.NewRow
            For Each Pr As PropertyInfo In Properties
                ' A property that returns Nothing, including an empty Nullable, is written as
                ' DBNull.Value, so a later ToListOfObjects call turns it back into Nothing.
                If Pr.GetValue(c_stockdetails, Nothing) Is Nothing Then
                    dr(Pr.Name) = DBNull.Value
                Else
                    dr(Pr.Name) = Pr.GetValue(c_stockdetails, Nothing)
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
